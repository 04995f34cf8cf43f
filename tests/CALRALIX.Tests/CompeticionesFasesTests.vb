''' <summary>
''' A phase of a cup is picked in the phases dialog (frmCompeticiones_FASES, opened
''' for the competition clicked in the maintenance grid), modified and deleted. Adding phases and the
''' draw are in CompeticionesTests. Own rows: those of CompeticionesTests (sport 992), cup 992111.
''' </summary>
Public Class CompeticionesFasesTests

    Private Shared Function Leer(ByVal sql As String) As String
        Return CStr(Valor(sql))
    End Function

    ''' <summary>A click on a phase row as the user does it (current cell, then CellClick).</summary>
    Private Shared Sub Pulsar_Fase(ByVal fas As frmCompeticiones_FASES, ByVal iCodFase As Integer)
        Dim fila As Integer = EquiposTests.Fila(fas.dgvFases, "c30", iCodFase)
        fas.dgvFases.CurrentCell = fas.dgvFases(0, fila)
        EquiposTests.Clic(fas.dgvFases, fila)
    End Sub

    <Fact>
    Public Sub Modifica_y_elimina_la_fase_pulsada()
        Using mdi = CompeticionesTests.Abrir_Competiciones(), reloj As New EquiposTests.Mensajes
            Try
                CompeticionesTests.Crear_Competicion(992111, 2)
                Ejecutar("INSERT INTO CompeticionesFases (idCompe, CodFase, TFases, NJornadas, Puesto) VALUES (992111, 2, 1, 2, 2), (992111, 1, 1, 1, 1)")
                frmCom_MNTO.Cambiar_de_Deporte()
                Using fas = CompeticionesTests.Abrir_Fases(992111)
                    Assert.Equal(2, fas.dgvFases.RowCount)

                    ' The semi-finals become a group phase: one leg, 2 groups A-B, 2 qualifiers each, 2 matches a round.
                    Pulsar_Fase(fas, 2)
                    Assert.True(fas.btnModificar.Enabled)
                    Assert.Equal(2, CInt(fas.cb_NJornadas.SelectedItem.indice))
                    Elegir(fas.cb_TFases, 3)
                    Elegir(fas.cb_NJornadas, 1)
                    fas.cb_Grupos.SelectedIndex = 1
                    Elegir(fas.cb_NGrupos, 2)
                    Elegir(fas.cb_TGrupos, 1)
                    Elegir(fas.cb_GrupoInicio, 1)
                    Elegir(fas.cb_NClasificados, 2)
                    Elegir(fas.cb_Puesto, 2)
                    fas.btnModificar.PerformClick()
                    Assert.Equal("3:1:2:1:1:2:2", Leer("SELECT CONCAT(TFases, ':', NJornadas, ':', NGrupos, ':', TGrupos, ':', GrupoInicio, ':', NClasificados, ':', Puesto) FROM CompeticionesFases WHERE idCompe = 992111 AND CodFase = 2"))
                    Assert.False(fas.btnModificar.Enabled)

                    ' The grid shows the change; the final is deleted.
                    Assert.Equal("A", CStr(fas.dgvFases("c6", EquiposTests.Fila(fas.dgvFases, "c30", 2)).Value))
                    Pulsar_Fase(fas, 1)
                    fas.btnEliminar.PerformClick()
                    Assert.Equal("2", Leer("SELECT GROUP_CONCAT(CodFase) FROM CompeticionesFases WHERE idCompe = 992111"))
                    Assert.Equal(1, fas.dgvFases.RowCount)
                End Using
            Finally
                CompeticionesTests.Borrar_Filas()
            End Try
        End Using
    End Sub

End Class
