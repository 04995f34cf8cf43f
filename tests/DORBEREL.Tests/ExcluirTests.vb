''' <summary>
''' EXCLUIR PARTIDOS (frmExcluir): a client's service (competition + team), its fixtures
''' (home/away filter), excluding a fixture for chronicles and photos and undoing one of them.
''' Own rows: client, competition and teams 99081-99082.
''' </summary>
Public Class ExcluirTests
    Implements IDisposable

    ''' <summary>
    ''' The form under test. xUnit builds a new instance of this class for each test, so each test
    ''' gets a freshly shown form and freshly seeded rows, and Dispose removes both.
    ''' </summary>
    Private frm As frmExcluir

    Public Sub New()
        ' Borrar_Filas runs before the inserts so that rows left by an earlier run that never
        ' reached Dispose are gone before the same fixed ids are inserted again.
        Abrir_Base()
        Borrar_Filas()
        Ejecutar("INSERT INTO Agencia_Clientes (idCliente, nbCliente) VALUES (99081, 'TestDorExcluir')")
        Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idEstado) VALUES (99081, 1, 'TestDorLiga', 0)")
        Ejecutar("INSERT INTO Equipos (idEquipo, nbEquipo, idDeporte) VALUES (99081, 'TestDorCasa', 1), (99082, 'TestDorFuera', 1)")
        ' Both chkLoc and chkVis are set on the service, so the fixture grid starts with the
        ' team's home match and its away match listed.
        Ejecutar("INSERT INTO Agencia_Servicios (idServicio, idCliente, idCompe, idEquipo, SiglasProducto, chkLoc, chkVis) VALUES (99081, 99081, 99081, 99081, 'TZ', 1, 1)")
        ' Team 99081 is home in idCal 1 and away in idCal 2. The tests find each match by its
        ' idCal through Fila_Cal rather than by its grid position.
        Ejecutar("INSERT INTO Calendario (idCompe, idCal, CodFase, Jornada, idLoc, idVis, nbLoc, nbVis, Fecha) VALUES (99081, 1, 1, 1, 99081, 99082, 'TestDorCasa', 'TestDorFuera', '20300105'), (99081, 2, 1, 2, 99082, 99081, 'TestDorFuera', 'TestDorCasa', '20300112')")
        frm = New frmExcluir()
        ' Show and DoEvents let the form's Load run and fill its combos before a client is looked
        ' for in cbCli.
        frm.Show()
        Application.DoEvents()
        ' The client is matched on the late-bound indice of each item. The first test expects
        ' dgvSER to hold exactly the one seeded service once this selection is made.
        For i As Integer = 0 To frm.cbCli.Items.Count - 1
            If frm.cbCli.Items(i).indice = 99081 Then frm.cbCli.SelectedIndex = i
        Next
    End Sub

    <Fact>
    Public Sub Excluir_un_partido_y_deshacer_uno_de_sus_tipos()
        Assert.Equal(1, frm.dgvSER.RowCount)
        Clic_Celda(frm.dgvSER, 0)
        Assert.Equal(2, frm.dgvCAL.RowCount)
        ' With cbTipoPro left at its starting choice, one Excluir on idCal 1 writes one row per
        ' product type (1 and 2), and dgvEXC shows both.
        Clic_Celda(frm.dgvCAL, Fila_Cal(1))
        frm.btn_Excluir.PerformClick()
        Assert.Equal({"1", "2"}, Leer("SELECT idTipoProducto FROM Agencia_PartidosExcluidos WHERE idCliente = 99081 AND idCompe = 99081 AND idCal = 1 ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        Assert.Equal(2, frm.dgvEXC.RowCount)

        Clic_Celda(frm.dgvEXC, 0)
        ' Contestador answers Yes to the confirmation and records each message text. The first
        ' Eliminar removes the chosen row; the second finds nothing chosen and only warns, so it
        ' cannot delete the remaining row.
        Using c As New Contestador With {.Respuesta = DialogResult.Yes}
            frm.btn_Eliminar.PerformClick()
            Assert.Equal("PARTIDO BORRADO", c.Textos.Last())
            frm.btn_Eliminar.PerformClick()   ' the deleted row's place is no choice
            Assert.Equal("DEBES DE ELEGIR UN PARTIDO", c.Textos.Last())
        End Using
        ' Only the row of the other product type is left, both in the table and in dgvEXC.
        Assert.Equal(1, Leer("SELECT * FROM Agencia_PartidosExcluidos WHERE idCliente = 99081").Rows.Count)
        Assert.Equal(1, frm.dgvEXC.RowCount)
    End Sub

    <Fact>
    Public Sub Excluir_pide_partido_no_duplica_y_filtra_casa_fuera()
        ' No fixture has been clicked yet, so Excluir only warns and the recorded texts hold that
        ' single message.
        Clic_Celda(frm.dgvSER, 0)
        Using c As New Contestador
            frm.btn_Excluir.PerformClick()
            Assert.Equal({"DEBES DE ELEGIR UN PARTIDO"}, c.Textos)
        End Using
        ' Once one product type is chosen, two clicks on the same fixture must leave a single
        ' type-1 row, so excluding again does not add a duplicate.
        frm.cbTipoPro.SelectedIndex = 0
        For i As Integer = 1 To 2
            Clic_Celda(frm.dgvCAL, Fila_Cal(2))
            frm.btn_Excluir.PerformClick()
        Next
        Assert.Equal(1, Leer("SELECT * FROM Agencia_PartidosExcluidos WHERE idCliente = 99081 AND idCal = 2 AND idTipoProducto = 1").Rows.Count)
        frm.dgvCAL.CurrentCell = frm.dgvCAL(0, Fila_Cal(2))   ' the row the mouse chose
        ' Unchecking chkVis hides idCal 2, where team 99081 plays away, and keeps idCal 1 visible.
        frm.chkVis.Checked = False
        Assert.True(frm.dgvCAL.Rows(Fila_Cal(1)).Visible)
        Assert.False(frm.dgvCAL.Rows(Fila_Cal(2)).Visible)
        Assert.Equal(0, frm.dgvCAL.SelectedCells.Count)   ' the clicked match is hidden: no other shows as chosen
        frm.chkVis.Checked = True
        Clic_Celda(frm.dgvCAL, Fila_Cal(1))
        ' With chkLoc off, the home match idCal 1 is hidden instead, and the away match shows
        ' again.
        frm.chkLoc.Checked = False
        Assert.Equal({False, True}, {frm.dgvCAL.Rows(Fila_Cal(1)).Visible, frm.dgvCAL.Rows(Fila_Cal(2)).Visible})
        Using c As New Contestador   ' the match clicked before the view change is no longer chosen
            frm.btn_Excluir.PerformClick()
            Assert.Equal({"DEBES DE ELEGIR UN PARTIDO"}, c.Textos)
        End Using
        ' The warning above means the hidden, earlier-clicked match was never written.
        Assert.Equal(0, Leer("SELECT * FROM Agencia_PartidosExcluidos WHERE idCliente = 99081 AND idCal = 1").Rows.Count)
    End Sub

    <Fact>
    Public Sub Cambiar_de_deporte_olvida_el_equipo_elegido_y_los_excluidos_no_se_editan()
        Assert.True(frm.dgvEXC.ReadOnly)
        Clic_Celda(frm.dgvSER, 0)
        Clic_Celda(frm.dgvCAL, Fila_Cal(1))
        ' Picking sport 2 must empty both the service grid and the fixture grid, and leave no team
        ' or match chosen.
        For i As Integer = 0 To frm.cbDep.Items.Count - 1
            If frm.cbDep.Items(i).indice = 2 Then frm.cbDep.SelectedIndex = i   ' BALONCESTO: the client has no service there
        Next
        Assert.Equal(0, frm.dgvSER.RowCount)
        Assert.Equal(0, frm.dgvCAL.RowCount)
        frm.chkLoc.Checked = False   ' refilters the fixtures of the chosen team
        ' Even after the chkLoc refilter, Excluir still finds no match and nothing is stored for
        ' the client.
        Using c As New Contestador
            frm.btn_Excluir.PerformClick()
            Assert.Equal({"DEBES DE ELEGIR UN PARTIDO"}, c.Textos)
        End Using
        Assert.Equal(0, Leer("SELECT * FROM Agencia_PartidosExcluidos WHERE idCliente = 99081").Rows.Count)
    End Sub

    ''' <summary>
    ''' Linear scan of the idCal column. It returns -1 when no row has that idCal, and callers use
    ''' the result directly as a row index.
    ''' </summary>
    Private Function Fila_Cal(idCal As Integer) As Integer
        For i As Integer = 0 To frm.dgvCAL.RowCount - 1
            If CInt(frm.dgvCAL("idCal", i).Value) = idCal Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Deletes in the reverse of the constructor's insert order, with the excluded rows first
    ''' because they were written by the tests themselves.
    ''' </summary>
    Private Shared Sub Borrar_Filas()
        Ejecutar("DELETE FROM Agencia_PartidosExcluidos WHERE idCliente = 99081")
        Ejecutar("DELETE FROM Calendario WHERE idCompe = 99081")
        Ejecutar("DELETE FROM Agencia_Servicios WHERE idServicio = 99081")
        Ejecutar("DELETE FROM Equipos WHERE idEquipo IN(99081, 99082)")
        Ejecutar("DELETE FROM Competiciones WHERE idCompe = 99081")
        Ejecutar("DELETE FROM Agencia_Clientes WHERE idCliente = 99081")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form is disposed before its rows are deleted.
        frm.Dispose()
        Borrar_Filas()
    End Sub

End Class
