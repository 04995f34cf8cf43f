''' <summary>
''' The ÁRBITROS window (frmArbitros with _MNTO and _COMPE). Own rows: those of
''' EquiposTests (sport 997), referees of sport 997, competition 997001.
''' </summary>
Public Class ArbitrosTests

    ''' <summary>
    ''' Clears the rows this class owns, recreates the EquiposTests rows and runs each extra
    ''' statement the caller passes, all before the window is created, so the grids it fills on
    ''' opening already see them. Clearing first keeps leftovers of an aborted run from clashing
    ''' with the fixed ids. The form is kept in the shared frmArb_MDI and returned so that the
    ''' caller's Using disposes it.
    ''' </summary>
    Private Shared Function Abrir_Arbitros(ParamArray filas() As String) As frmArbitros
        Conectar()
        Borrar_Arbitros()
        EquiposTests.Crear_Filas(False)
        For Each s As String In filas
            Ejecutar(s)
        Next
        frmArb_MDI = New frmArbitros
        frmArb_MDI.Show()
        Return frmArb_MDI
    End Function

    ''' <summary>
    ''' Called at the start and in every test's Finally, so the sport-997 referees and the
    ''' competition-997001 rows are gone before and after each test, even one that fails.
    ''' </summary>
    Private Shared Sub Borrar_Arbitros()
        Ejecutar("DELETE FROM Arbitros WHERE idDeporte = 997")
        Ejecutar("DELETE FROM ArbitrosTemporadas WHERE idCompe = 997001")
        Ejecutar("DELETE FROM CalendarioArbitros WHERE idCompe = 997001")
        EquiposTests.Borrar_Filas()
    End Sub

    <Fact>
    Public Sub Alta_busqueda_modificacion_y_baja_de_un_arbitro()
        Using mdi = Abrir_Arbitros(), m As New EquiposTests.Mensajes
            Try
                Caja_Visible(mdi.txtDep, 200)
                Dim frm As frmArbitros_MNTO = frmArb_MNTO
                frm.txt_nbArbitro.Text = "TESTCJB ARBITRO"
                frm.txt_ncArbitro.Text = "TESTCJB ARBITRO COMPLETO"
                Elegir(frm.cb_Pais, "ESP")
                Elegir(frm.cb_Division, 1)
                ' Typed as dd-MM-yyyy; the lookup below expects it stored as 19851010.
                frm.txt_FechaNac.Text = "10-10-1985"
                frm.txt_idArbitroOpta.Text = "0"
                frm.txt_Observaciones.Text = "FIFA"
                frm.btnAceptar.PerformClick()
                ' Name, date, division and observations are matched together, so Nothing here
                ' means the add failed or one of those fields was stored differently from what was
                ' typed.
                Dim id As Object = Valor("SELECT idArbitro FROM Arbitros WHERE idDeporte = 997 AND nbArbitro = 'TESTCJB ARBITRO' AND FechaNac = '19851010' AND Division = 1 AND Observaciones = 'FIFA'")
                Assert.NotNull(id)
                ' The asterisk pattern must match only the referee just added, since every other
                ' sport-997 referee was deleted when the window opened.
                frm.txt_nbArbitro.Text = "TESTCJB*"
                frm.btnBuscar.PerformClick()
                Assert.Equal(1, frm.dgvMnto.RowCount)
                EquiposTests.Clic(frm.dgvMnto, 0)
                frm.txt_Colegio.Text = "GALLEGO"
                frm.btnModificar.PerformClick()
                Assert.Equal("GALLEGO", Valor("SELECT Colegio FROM Arbitros WHERE idArbitro = ?", id))
                ' Before the delete, the row is found again by idArbitro instead of reusing index
                ' 0.
                EquiposTests.Clic(frm.dgvMnto, EquiposTests.Fila(frm.dgvMnto, "idArbitro", id))
                frm.btnEliminar.PerformClick()
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Arbitros WHERE idArbitro = ?", id)))
                ' Only the first two texts are compared, the add and modify notices; whatever is
                ' shown around the delete is not checked.
                Assert.Equal({"ÁRBITRO DADO DE ALTA", "ÁRBITRO MODIFICADO"}, m.Textos.Take(2))
            Finally
                Borrar_Arbitros()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Arbitros_de_la_competicion_por_observaciones_y_calendario()
        Using mdi = Abrir_Arbitros("INSERT INTO Arbitros (idArbitro, nbArbitro, idDeporte, Pais, Division, Observaciones) VALUES (997001, 'TESTCJB UNO', 997, 'ESP', 1, 'FIFA'), (997002, 'TESTCJB DOS', 997, 'ESP', 1, 'NACIONAL')",
                                   "INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idEstado, idTipoCompe, Temporada) VALUES (997001, 997, 'TESTCJB LIGA', 0, 1, 2030)",
                                   "INSERT INTO CalendarioArbitros (idCompe, idCal, idArbitro, idOrden) VALUES (997001, 1, 997002, 1)"), m As New EquiposTests.Mensajes
            Try
                mdi.menuFrmCompe.PerformClick()
                Dim frm As frmArbitros_COMPE = frmArb_COMPE
                ' With no filter, both sport-997 referees are listed.
                Assert.Equal(2, frm.dgvMnto.RowCount)
                frm.txt_Observaciones.Text = "FI*"
                frm.btnBuscar.PerformClick()
                ' Reads "997001" only when the first row is that referee and no other row remains;
                ' a second row appends "+", so a wider match fails with a visible value.
                Assert.Equal("997001", CStr(frm.dgvMnto(0, 0).Value) & If(frm.dgvMnto.RowCount = 1, "", "+"))
                Elegir(frm.cbCom, 997001)
                frm.btnCal.PerformClick()
                ' After btnCal and this content click on row 0, column 2, the total is 2.
                ' Actualizar then stores both 997001 and 997002, which are the calendar's referee
                ' and the clicked one.
                EquiposTests.Clic(frm.dgvMnto, 0, 2, "OnCellContentClick")
                Assert.Equal("2", frm.txtTotalCOM.Text)
                frm.btnActualizar.PerformClick()
                Assert.Equal("997001,997002", Valor("SELECT GROUP_CONCAT(idArbitro ORDER BY idArbitro) FROM ArbitrosTemporadas WHERE idCompe = 997001"))
                Assert.Equal({"ÁRBITROS ACTUALIZADOS"}, m.Textos)
            Finally
                Borrar_Arbitros()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Modificar_lee_las_observaciones_y_guarda_el_colegio_vaciado()
        Using mdi = Abrir_Arbitros("INSERT INTO Arbitros (idArbitro, nbArbitro, ncArbitro, idDeporte, Pais, Division, FechaNac, Colegio, Observaciones) VALUES (997001, 'TESTCJB UNO', 'TESTCJB UNO COMPLETO', 997, 'ESP', 1, '19851010', 'GALLEGO', 'FIFA')"), m As New EquiposTests.Mensajes
            Try
                Caja_Visible(mdi.txtDep, 200)
                Dim frm As frmArbitros_MNTO = frmArb_MNTO
                frm.txt_nbArbitro.Text = "TESTCJB UNO"
                frm.btnBuscar.PerformClick()
                EquiposTests.Clic(frm.dgvMnto, EquiposTests.Fila(frm.dgvMnto, "idArbitro", 997001))
                ' Clicking the row fills the boxes from the stored referee, including its
                ' observations.
                Assert.Equal("FIFA", frm.txt_Observaciones.Text)
                ' The college is emptied: the update stores it empty and keeps the observations.
                frm.txt_Colegio.Text = ""
                frm.btnModificar.PerformClick()
                ' MySQL CONCAT returns NULL if any part is NULL, so "FIFA:" also proves that
                ' Colegio was saved as an empty string and not as NULL.
                Assert.Equal("FIFA:", Valor("SELECT CONCAT(Observaciones, ':', Colegio) FROM Arbitros WHERE idArbitro = 997001"))
                Assert.Equal({"ÁRBITRO MODIFICADO"}, m.Textos)
            Finally
                Borrar_Arbitros()
            End Try
        End Using
    End Sub

End Class
