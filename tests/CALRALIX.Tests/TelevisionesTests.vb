Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The TELEVISIONES window (frmTelevisiones and its children _PROG and _SERV) as the
''' menu opens it. Own rows: channels 992001 (simple) and 992002 (composite), competition 992001,
''' product 99201 'TJA', schedule rows of 2099-03-15.
''' </summary>
Public Class TelevisionesTests

    Private Shared Sub Borrar_Filas()
        Ejecutar("DELETE FROM TelevisionesProgramacion WHERE Fecha = '20990315'")
        Ejecutar("DELETE FROM Televisiones WHERE idTV IN (992001, 992002)")
        Ejecutar("DELETE FROM Calendario WHERE idCompe = 992001")
        Ejecutar("DELETE FROM Competiciones WHERE idCompe = 992001")
        Ejecutar("DELETE FROM Productos WHERE idProducto IN (99201, 99202)")
    End Sub

    Private Shared Function Abrir_Televisiones() As frmTelevisiones
        Conectar()
        Borrar_Filas()
        Ejecutar("INSERT INTO Televisiones (idTV, idClase, nbTV, idCategoria, idTipo, idsTelevisiones) VALUES (992001, 1, 'TESTCJA TV', 1, 1, ''), (992002, 1, 'TESTCJA TV COMPUESTA', 1, 2, ',992001,')")
        Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idEstado, idTipoCompe) VALUES (992001, 1, 'TESTCJA LIGA', 0, 1)")
        Ejecutar("INSERT INTO Calendario (idCompe, idCal, CodFase, Jornada, idLoc, idVis, nbLoc, nbVis) VALUES (992001, 1, 0, 7, 1, 2, 'TESTCJA LOCAL', 'TESTCJA VISITANTE')")
        Ejecutar("INSERT INTO Productos (idProducto, siglasProducto, nbProducto, idTipoProducto) VALUES (99201, 'TJA', 'TESTCJA SERVICIO', 2), (99202, 'TJAX', 'TESTCJA SERVICIO X', 2)")
        sFechaHoy = "20990315"
        Nivel_Usuario = 99
        Cargar_Titulos_Fases()
        Dim frm As New frmTelevisiones
        frm.Show()
        Return frm
    End Function

    ''' <summary>Clicks a grid cell as the user does: current cell, then the form's CellClick handler.</summary>
    Friend Shared Sub Pulsar_Celda(ByVal frm As Form, ByVal dgv As DataGridView, ByVal fila As Integer)
        dgv.CurrentCell = dgv(0, fila)
        frm.GetType().GetMethod(dgv.Name & "_CellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {dgv, New DataGridViewCellEventArgs(0, fila)})
    End Sub

    <Fact>
    Public Sub Programacion_alta_desde_calendario_busca_modifica_y_elimina()
        Using mdi = Abrir_Televisiones(), reloj As New EquiposTests.Mensajes
            Try
                Dim frm As frmTelevisiones_PROG = frmTeles_PROG
                Assert.True(frm.Visible)
                ' TV2: an event taken from the calendar; its phase and round come from the match.
                Elegir(frm.cbTV, 992001)
                Elegir(frm.cbDep, 1)
                frm.cbProgra.SelectedIndex = 0
                Elegir(frm.cbCompe, 992001)
                Elegir(frm.cbCal, 1)
                Assert.Equal(7, CInt(frm.cbJor.SelectedItem.indice))
                Elegir(frm.cbRetra, 2)
                frm.txtFec.Text = "15-03-2099"
                frm.txtHor.Text = "2100"
                frm.btnAñadir.PerformClick()
                Dim id As Integer = CInt(Valor("SELECT idProgramacion FROM TelevisionesProgramacion WHERE Fecha = '20990315' AND idTV = 992001 AND idCompe = 992001 AND idCal = 1 AND Jornada = 7 AND Hora = '2100' AND idTipoProgramacion = 2 AND nbProgramacion = 'TESTCJA LOCAL-TESTCJA VISITANTE'"))
                Assert.Equal(1, frm.dgvProg.RowCount)

                ' TV1: the day's list, with the channel's special-services row (idClase 2) in the table:
                ' a second Buscar lists the event once, the next day none, the day before it again.
                Ejecutar("INSERT INTO Televisiones (idTV, idClase, Servicios) VALUES (992001, 2, ',TJA,')")
                frm.Limpiar_Campos_Todos()
                frm.txtBuscarFec.Text = "15-03-2099"
                frm.btnBuscar.PerformClick() : frm.btnBuscar.PerformClick()
                Assert.Equal(1, frm.dgvProg.RowCount)
                frm.btnFechaMas.PerformClick()
                Assert.Equal({"16-03-2099", "0"}, {frm.txtBuscarFec.Text, CStr(frm.dgvProg.RowCount)})
                frm.btnFechaMenos.PerformClick()
                Assert.Equal("TESTCJA TV", frm.dgvProg(3, 0).Value)

                ' TV1: search by channel on the day.
                frm.Limpiar_Campos_Todos()
                Elegir(frm.cbTV, 992001)
                frm.btnBuscar.PerformClick()
                Assert.Equal("TESTCJA TV", frm.dgvProg(3, 0).Value)

                ' TV3: the clicked row, made manual and moved to 22:00.
                TelevisionesTests.Pulsar_Celda(frm, frm.dgvProg, 0)
                Assert.True(frm.btnModificar.Enabled)
                frm.cbProgra.SelectedIndex = 1
                frm.txtCompe.Text = "TESTCJA MANUAL"
                frm.txtCal.Text = "TESTCJA EVENTO"
                frm.txtHor.Text = "2200"
                frm.btnModificar.PerformClick()
                Assert.Equal("-1 TESTCJA MANUAL 2200", Valor("SELECT CONCAT(idCompe, ' ', nbCompe, ' ', Hora) FROM TelevisionesProgramacion WHERE idProgramacion = ?", id))

                ' TV4
                TelevisionesTests.Pulsar_Celda(frm, frm.dgvProg, 0)
                frm.btnEliminar.PerformClick()
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM TelevisionesProgramacion WHERE idProgramacion = ?", id)))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Servicio_especial_se_anade_al_canal_y_a_la_compuesta_y_se_quita()
        Using mdi = Abrir_Televisiones(), reloj As New EquiposTests.Mensajes
            Try
                mdi.menuFrmSERV.PerformClick()
                Dim frm As frmTelevisiones_SERV = frmTeles_SERV
                Assert.True(frm.Visible)
                ' TV5: TJAX, then TJA (a code that begins another one)
                For Each sSer As String In {"TJAX", "TJA"}
                    Elegir(frm.cbTV, 992001)
                    Elegir(frm.cbSer, sSer)
                    frm.btnAceptar.PerformClick()
                Next
                Assert.Equal(",TJAX,TJA,", Valor("SELECT Servicios FROM Televisiones WHERE idTV = 992001 AND idClase = 2"))
                Assert.Equal(",TJAX,TJA,", Valor("SELECT Servicios FROM Televisiones WHERE idTV = 992002"))

                ' TV6: the channel picked again, then the service clicked in its list.
                frm.btnCancelar.PerformClick()
                Elegir(frm.cbTV, 992001)
                Assert.Equal(1, frm.dgvOtras.RowCount)
                TelevisionesTests.Pulsar_Celda(frm, frm.dgvSer, 1)
                Assert.True(frm.btnEliminar.Enabled)
                frm.btnEliminar.PerformClick()
                Assert.Equal(",TJAX,", Valor("SELECT Servicios FROM Televisiones WHERE idTV = 992001 AND idClase = 2"))
                Assert.Equal(",TJAX,", Valor("SELECT Servicios FROM Televisiones WHERE idTV = 992002"))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

End Class
