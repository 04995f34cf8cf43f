''' <summary>
''' "Titulos, Ascensos y Descensos" of the COMPETICIONES window
''' (frmCompeticiones_CLASI) keeps the places that give titles, promotions and relegations.
''' Own rows: those of CompeticionesTests (sport 992) plus league 992701, cups 992702-992703 and the
''' classification 992 (Conceptos 29).
''' </summary>
Public Class CompeticionesTitulosTests

    ''' <summary>
    ''' Deletes and then re-inserts classification concept 992 (type 29), so a run that crashed
    ''' earlier cannot leave a duplicate key behind. The three competitions of sport 992 are written
    ''' after Abrir_Competiciones. Cambiar_de_Deporte is the last step, after the menu has shown the
    ''' classification screen, and the tests then expect rows 992701 to 992703 in dgvCom.
    ''' </summary>
    Private Shared Function Abrir_Titulos() As frmCompeticiones
        Conectar()
        Ejecutar("DELETE FROM Conceptos WHERE idTipo = 29 AND idConcepto = 992")
        Ejecutar("INSERT INTO Conceptos (idTipo, idConcepto, nbConcepto, abrConcepto) VALUES (29, 992, 'TESTCJD DESCENSO', 'DES')")
        Dim mdi As frmCompeticiones = CompeticionesTests.Abrir_Competiciones()
        ' 992701 is type 1 (league); 992702 and 992703 are type 2 (cups). Each one is its own
        ' idCompeUnico, and the CompeticionesCLF queries below filter on that column.
        Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idCompeUnico, idEstado, idTipoCompe) VALUES " &
                                    "(992701, 992, 'TESTCJD LIGA', 992701, 0, 1), (992702, 992, 'TESTCJD COPA GRUPOS', 992702, 0, 2), (992703, 992, 'TESTCJD COPA KO', 992703, 0, 2)")
        ' Only 992702 gets a phase row: phase 2 with two groups. That is why the group combo later
        ' lists A and B, and why 992703, which has no phase row, is refused as having no group
        ' phase.
        Ejecutar("INSERT INTO CompeticionesFases (idCompe, CodFase, TFases, NJornadas, NGrupos, TGrupos, GrupoInicio, Puesto) VALUES (992702, 2, 3, 1, 2, 1, 1, 2)")
        mdi.mnuFrmTitulos.PerformClick()
        frmCom_CLF.Cambiar_de_Deporte()
        Return mdi
    End Function

    ''' <summary>
    ''' Ticks the chkCom cell of the dgvCom row whose idCompe matches. Fila fails the test when no
    ''' row matches, so a missing competition stops the test here.
    ''' </summary>
    Private Shared Sub Marcar(ByVal cla As frmCompeticiones_CLASI, ByVal idCompe As Integer)
        EquiposTests.Clic(cla.dgvCom, EquiposTests.Fila(cla.dgvCom, "idCompe", idCompe), cla.dgvCom.Columns("chkCom").Index)
    End Sub

    Private Shared Function Leer(ByVal sql As String) As String
        Return CStr(Valor(sql))
    End Function

    ''' <summary>
    ''' Runs the shared sport-992 cleanup and then removes the classification concept that only this
    ''' class inserts.
    ''' </summary>
    Private Shared Sub Borrar_Filas()
        CompeticionesTests.Borrar_Filas()
        Ejecutar("DELETE FROM Conceptos WHERE idTipo = 29 AND idConcepto = 992")
    End Sub

    <Fact>
    Public Sub Alta_modificacion_y_baja_de_los_puestos_de_una_liga()
        Using mdi = Abrir_Titulos(), msg As New EquiposTests.Mensajes
            Try
                Dim cla As frmCompeticiones_CLASI = frmCom_CLF
                Assert.True(cla.Visible)
                Marcar(cla, 992701)
                Elegir(cla.cb_idClasi, 1)
                cla.cb_DesdePuesto.Value = 1 : cla.cb_HastaPuesto.Value = 1
                cla.btnAceptar.PerformClick()
                ' The filter on HastaTemporada = 0 reads the single row just written; idClasi,
                ' DesdePuesto and HastaPuesto come back as "1:1:1".
                Assert.Equal("1:1:1", Leer("SELECT CONCAT(idClasi, ':', DesdePuesto, ':', HastaPuesto) FROM CompeticionesCLF WHERE idCompeUnico = 992701 AND HastaTemporada = 0"))
                Assert.Equal(1, cla.dgvPto.RowCount)

                ' The listed row becomes the relegation places 18 to 20.
                EquiposTests.Clic(cla.dgvPto, 0)
                Assert.True(cla.btnModificar.Enabled)
                Elegir(cla.cb_idClasi, 992)
                cla.cb_DesdePuesto.Value = 18 : cla.cb_HastaPuesto.Value = 20
                cla.btnModificar.PerformClick()
                ' GROUP_CONCAT runs over every row of the league, so a single "992:18:20" proves
                ' the edit replaced the row instead of adding a second one.
                Assert.Equal("992:18:20", Leer("SELECT GROUP_CONCAT(idClasi, ':', DesdePuesto, ':', HastaPuesto) FROM CompeticionesCLF WHERE idCompeUnico = 992701"))

                EquiposTests.Clic(cla.dgvPto, 0)
                cla.btnEliminar.PerformClick()
                ' The count runs over every season, so nothing of the league may remain after the
                ' delete.
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM CompeticionesCLF WHERE idCompeUnico = 992701")))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Copas_solo_con_fase_de_grupos_y_puestos_por_grupo()
        Using mdi = Abrir_Titulos(), msg As New EquiposTests.Mensajes
            Try
                Dim cla As frmCompeticiones_CLASI = frmCom_CLF
                ' Filters the grid to type 2, which holds both test cups.
                Elegir(cla.cb_idTipoCompe, 2)
                ' A cup without a group phase cannot be ticked.
                Marcar(cla, 992703)
                Assert.Contains("ESTA COMPETICIÓN NO TIENE FASES DE GRUPOS", msg.Textos)
                ' txtChkCom stays "0", so the refused cup is not counted as ticked.
                Assert.Equal("0", cla.txtChkCom.Text)

                ' Every group of the semi-final groups: places 1 to 2 of A and of B.
                Marcar(cla, 992702)
                Elegir(cla.cb_CodFase, 2)
                ' The first entry stands for every group. Picking index 0 with places 1 to 2
                ' writes one row per real group, which gives the two rows "2:A:1:2" and "2:B:1:2".
                Assert.Equal("TODOS A B", String.Join(" ", cla.cb_Grupo.Items.Cast(Of Object).Select(Function(g) CStr(g.nombre))))
                cla.cb_Grupo.SelectedIndex = 0
                Elegir(cla.cb_idClasi, 1)
                cla.cb_DesdePuesto.Value = 1 : cla.cb_HastaPuesto.Value = 2
                cla.btnAceptar.PerformClick()
                Assert.Equal("2:A:1:2 2:B:1:2", Leer("SELECT GROUP_CONCAT(CodFase, ':', Grupo, ':', DesdePuesto, ':', HastaPuesto ORDER BY Grupo SEPARATOR ' ') FROM CompeticionesCLF WHERE idCompeUnico = 992702"))

                ' "Eliminar todos" removes every listed row.
                Assert.Equal(2, cla.dgvPto.RowCount)
                ' The row count just checked is 2. The button has to clear both, not only the
                ' selected one.
                cla.btnEliminarTodos.PerformClick()
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM CompeticionesCLF WHERE idCompeUnico = 992702")))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

End Class
