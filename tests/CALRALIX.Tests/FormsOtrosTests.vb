Imports System.Data.Odbc
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The six forms that CALRALIX's menus open. Each test drives the form's own routines
''' on rows of its own (ids 99xxxx) and checks them in the database.
''' </summary>
Public Class FormsOtrosTests

    ' Two competitions of sport 1, a team in the first, a product and two delivery clients.
    Private Shared Sub Crear_Filas()
        ' Deletes first, so rows left by a failed run do not make the inserts collide.
        Borrar_Filas()
        Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idEstado, Temporada) VALUES (990001, 1, 'TEST10 LIGA A', 0, 2099), (990002, 1, 'TEST10 LIGA B', 0, 2099)")
        Ejecutar("INSERT INTO Equipos (idEquipo, nbEquipo, idDeporte, idTipoEquipo) VALUES (990001, 'TEST10 EQUIPO', 1, 1)")
        Ejecutar("INSERT INTO EquiposTemporadas (idCompe, idEquipo, nbEquipoTem) VALUES (990001, 990001, 'TEST10 EQUIPO')")
        Ejecutar("INSERT INTO Productos (idProducto, siglasProducto, nbProducto) VALUES (9901, 'T10', 'TEST10 PRODUCTO')")
        ' Client B has quarantine 1, which the mass-insert test expects to be copied into the new
        ' service.
        Ejecutar("INSERT INTO Clientes (idCliente, nbCliente, idCuarentena) VALUES (9901, 'TEST10 CLIENTE A', 0), (9902, 'TEST10 CLIENTE B', 1)")
        ' The only service: competition 990001, client A, product 9901. The delete and copy tests
        ' act on it.
        Ejecutar("INSERT INTO Servicios (idServicio, idCompe, idCliente, idProducto, SiglasProducto) VALUES (9900001, 990001, 9901, 9901, 'T10')")
    End Sub

    Private Shared Sub Borrar_Filas()
        ' Dependent rows go before competitions; Garbeto_Gsm and Sanciones rows are inserted by
        ' the tests themselves.
        Ejecutar("DELETE FROM Servicios WHERE idCompe IN (990001, 990002)")
        Ejecutar("DELETE FROM Clientes WHERE idCliente IN (9901, 9902)")
        Ejecutar("DELETE FROM Productos WHERE idProducto = 9901")
        Ejecutar("DELETE FROM EquiposTemporadas WHERE idCompe = 990001")
        Ejecutar("DELETE FROM Equipos WHERE idEquipo = 990001")
        Ejecutar("DELETE FROM Garbeto_Gsm WHERE idCompe IN (990001, 990002)")
        Ejecutar("DELETE FROM Sanciones WHERE idCompe = 990001")
        Ejecutar("DELETE FROM Competiciones WHERE idCompe IN (990001, 990002)")
    End Sub

    <Fact>
    Public Sub Temporadas_lista_alta_modifica_y_elimina()
        Conectar()
        Using frm As New frmTemporadas
            frm.Show()
            frm.txt_nbTemporada.Text = "TEST10 2099"
            Assert.True(frm.Chequear_Campos("A"))
            ' Grabar_Temporada("A") writes the new id into txt_idTemporada, which is read back
            ' below.
            Assert.True(frm.Grabar_Temporada("A"))
            Dim id As Integer = CInt(frm.txt_idTemporada.Text)
            Assert.Equal("TEST10 2099", Valor("SELECT nbTemporada FROM Temporadas WHERE idTemporada = ?", id))
            frm.Cargar_Temporadas_DataGrid(frm.dgvMnto)
            ' Reloading the grid must bring the new season into its rows.
            Assert.Contains(frm.dgvMnto.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells("idTemporada").Value) = id)

            frm.txt_nbTemporada.Text = "TEST10 2099/00"
            ' Mode "M" updates the row whose id is still in txt_idTemporada instead of adding a
            ' new one.
            Assert.True(frm.Grabar_Temporada("M"))
            Assert.Equal("TEST10 2099/00", Valor("SELECT nbTemporada FROM Temporadas WHERE idTemporada = ?", id))

            Assert.True(frm.Eliminar_Temporada())
            Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Temporadas WHERE idTemporada = ?", id)))
        End Using
    End Sub

    <Fact>
    Public Sub Sanciones_alta_modifica_y_elimina_la_de_un_equipo()
        Conectar()
        Crear_Filas()
        Try
            ' Sport 1 is set before the form opens, matching the sport of the created
            ' competitions.
            CodigoDeporte = 1
            Using frm As New frmSanciones
                frm.Show()
                Elegir(frm.cb_idCompe, 990001)
                Elegir(frm.cb_idTipoSancion, TIPO_SANCIONES_EQU)
                ' The protagonist is team 990001, which is listed once its competition and team
                ' type are chosen.
                Elegir(frm.cb_idProtagonista, 990001)
                frm.txt_Puntos.Text = "3"
                Assert.True(frm.Chequear_Campos())
                Assert.True(frm.Grabar_Sancion("A"))
                Dim id As Integer = CInt(frm.txt_idSancion.Text)
                ' The row must hold 3 points for the competition, the team and type 2, under the
                ' id the form shows.
                Assert.Equal(3, CInt(Valor("SELECT Puntos FROM Sanciones WHERE idSancion = ? AND idCompe = 990001 AND idTipoSancion = 2 AND idProtagonista = 990001", id)))

                frm.txt_Puntos.Text = "5"
                ' Mode "M" rewrites the same sanction id with 5 points.
                Assert.True(frm.Grabar_Sancion("M"))
                Assert.Equal(5, CInt(Valor("SELECT Puntos FROM Sanciones WHERE idSancion = ?", id)))

                Assert.True(frm.Eliminar_Sancion())
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Sanciones WHERE idSancion = ?", id)))
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub Televisiones_MNTO_alta_modifica_y_elimina_una_compuesta()
        Conectar()
        ' Removes leftovers of earlier runs before two single channels are inserted.
        Ejecutar("DELETE FROM Televisiones WHERE nbTV LIKE 'TEST10%'")
        Ejecutar("INSERT INTO Televisiones (idTV, idClase, nbTV, idCategoria, idTipo) VALUES (99001, 1, 'TEST10 TV1', 1, 1), (99002, 1, 'TEST10 TV2', 1, 1)")
        Try
            Using frm As New frmTelevisiones_MNTO
                frm.Show()
                frm.txt_nbTV.Text = "TEST10 COMPUESTA"
                Elegir(frm.cb_idCategoria, TV_CATEG_MIRARIX)
                Elegir(frm.cb_idTipo, TV_TIPO_COMPUESTA)
                For Each idTV As String In {"99001", "99002"}
                    ' Each channel is found by its id in column 1, not by its position in the
                    ' grid.
                    Dim fila = frm.dgvTVs.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = idTV)
                    ' Moves the row from the available grid to the selected one, which is what a
                    ' compound channel saves.
                    frm.Pasar_Television(frm.dgvTVs, frm.dgvTVsSel, fila.Index)
                Next
                Assert.True(frm.Chequear_Campos("A"))
                Assert.True(frm.Grabar_Television("A"))
                Dim id As Integer = CInt(frm.txt_idTV.Text)
                ' The members are saved wrapped in commas, ",99001,99002,", and the row must have
                ' idTipo 2 and class 1.
                Assert.Equal(",99001,99002,", Valor("SELECT idsTelevisiones FROM Televisiones WHERE idClase = 1 AND idTipo = 2 AND idTV = ?", id))

                ' Reloading the saved channel refills the selected grid in saved order, so row 1
                ' is 99002; moving it back leaves ",99001,".
                frm.Leer_Television(id)
                frm.Pasar_Television(frm.dgvTVsSel, frm.dgvTVs, 1)
                Assert.True(frm.Grabar_Television("M"))
                Assert.Equal(",99001,", Valor("SELECT idsTelevisiones FROM Televisiones WHERE idTV = ?", id))

                Assert.True(frm.Eliminar_Television())
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Televisiones WHERE idTV = ?", id)))
            End Using
        Finally
            Ejecutar("DELETE FROM Televisiones WHERE nbTV LIKE 'TEST10%'")
        End Try
    End Sub

    ''' <summary>
    ''' The shared services window is created and iProcedencia set before the utility form is built,
    ''' so the mode is in place when the form loads.
    ''' </summary>
    Private Shared Function Abrir_Servicios_UTIL(ByVal iModo As Short) As frmServicios_UTIL
        Cargar_Deportes()
        frmServi_MDI = New frmServicios
        iProcedencia = iModo
        Dim frm As New frmServicios_UTIL
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub Servicios_UTIL_borra_los_servicios_de_una_competicion()
        Conectar()
        Crear_Filas()
        Try
            Using frm = Abrir_Servicios_UTIL(OPC_SERVICIOS_SER_UTIL_BORRAR)
                Elegir(frm.cbCom, 990001)
                ' The competition lists its one service before the delete runs.
                Assert.Equal(1, frm.dgvSer.RowCount)
                frm.Ejecutar_Utilidad()
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Servicios WHERE idCompe = 990001")))
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub Servicios_UTIL_copia_los_servicios_a_otra_competicion()
        Conectar()
        Crear_Filas()
        Try
            Using frm = Abrir_Servicios_UTIL(OPC_SERVICIOS_SER_UTIL_COPIAR)
                Elegir(frm.cbCom, 990001)
                Elegir(frm.cbComDes, 990002)
                frm.Ejecutar_Utilidad()
                Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM Servicios WHERE idCompe = 990002 AND idCliente = 9901 AND idProducto = 9901 AND idServicio <> 9900001")))
                Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM Servicios WHERE idCompe = 990001")))
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub Servicios_UTIL_da_de_alta_un_servicio_en_las_competiciones_elegidas()
        Conectar()
        Crear_Filas()
        Try
            Using frm = Abrir_Servicios_UTIL(OPC_SERVICIOS_SER_UTIL_ALTA_MASIVA)
                ' Client B, whose quarantine is 1, and product 9901 are chosen; only competition
                ' 990001 is selected in the grid.
                Elegir(frm.cbCli, 9902)
                Elegir(frm.cbPro, 9901)
                frm.dgvSer.ClearSelection()
                frm.dgvSer.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("idCompe").Value) = 990001).Selected = True
                Assert.Equal(1, frm.Ejecutar_Utilidad())
                ' The new service takes the client's quarantine.
                Assert.Equal(1, CInt(Valor("SELECT idCuarentena FROM Servicios WHERE idCompe = 990001 AND idCliente = 9902 AND idProducto = 9901 AND SiglasProducto = 'T10' AND idEquipo = 0")))
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub CompeticionesLista_lista_las_competiciones_con_id_SDAPI()
        Conectar()
        Crear_Filas()
        Try
            ' Competition 990001 has an SDAPI id and 990002 an empty one, so the list must show
            ' the first and leave out the second.
            Ejecutar("INSERT INTO Garbeto_Gsm (idCompe, idCompeSDAPI) VALUES (990001, 'sr:competition:10'), (990002, '')")
            ' The list form is given a shared competitions window, which the Finally clears so
            ' that later tests do not see it.
            frmCom_MDI = New frmCompeticiones
            Using frm As New FrmCompeticionesLista
                frm.Show()
                Dim filas = frm.dgvCompe.Rows.Cast(Of DataGridViewRow)
                Assert.Contains(filas, Function(r) CInt(r.Cells("idCompe").Value) = 990001 AndAlso CStr(r.Cells("idCompeSDAPI").Value) = "sr:competition:10")
                Assert.DoesNotContain(filas, Function(r) CInt(r.Cells("idCompe").Value) = 990002)
            End Using
        Finally
            frmCom_MDI = Nothing
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub MenuOtros_abre_cada_formulario_de_su_boton()
        Conectar()
        Dim abiertos As New List(Of String)
        ' Each button opens a modal dialog that blocks PerformClick; the timer records the
        ' dialog's type and closes it so the loop can go on.
        Dim tm As New Timer With {.Interval = 300}
        AddHandler tm.Tick, Sub()
                                Dim dialogo = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                                If dialogo Is Nothing Then Exit Sub
                                ' frmAlias_COMPE reads frmALI, so the alias screen must be it.
                                abiertos.Add(dialogo.GetType().Name & If(dialogo Is frmALI, "=frmALI", ""))
                                dialogo.Close()
                            End Sub
        Using frm As New frmMenuOtros
            frm.Show()
            tm.Start()
            ' The buttons are pressed in the same order as the names expected at the end.
            For Each btn As Button In {frm.btnConceptos, frm.btnRangos, frm.btnAlias, frm.btnCalendarioRanking}
                btn.PerformClick()
            Next
            tm.Stop()
        End Using
        Assert.Equal({"frmConceptos", "frmRangos", "frmAlias=frmALI", "frmOtros_Calendario_Ranking"}, abiertos.ToArray())
    End Sub

    <Fact>
    Public Sub Conceptos_aceptar_sin_tipo_pide_el_tipo()
        Conectar()
        Using msg As New EquiposTests.Mensajes, frm As New frmConceptos
            frm.Show()
            Assert.True(frm.GrupoTipos.Visible)
            frm.txtDescri.Text = "TEST10 SIN TIPO"
            ' The first Aceptar has no table and no type chosen.
            frm.btnAceptar.PerformClick()
            ' The second attempt chooses the ConceptosDeportes table and the first sport but still
            ' no type, so the same message appears again.
            frm.cbTabla.SelectedIndex = eTabla.ConceptosDeportes
            frm.cbDep.SelectedIndex = 0
            frm.txtDescri.Text = "TEST10 SIN TIPO"
            frm.btnAceptar.PerformClick()
            Assert.Equal({"HAY QUE ELEGIR UN TIPO.", "HAY QUE ELEGIR UN TIPO."}, msg.Textos)
        End Using
    End Sub

End Class
