Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The PRODUCTOS, CLIENTES Y SERVICIOS window (frmServicios with _CLI, _PRO, _SER, the
''' consultations _SER_CON and the utility _UTIL_SER) as the menu opens it. Own rows: competitions
''' 996001-996002 (sport 1), product 99601 'TC6', master 99601, delivery clients 99601-99602
''' (99602 in quarantine), services 9960001..; rows the screens add are named 'TESTCJC ...'.
''' </summary>
Public Class ServiciosTests

    ''' <summary>
    ''' Services go first, matched by competition range, client and id range, so services the
    ''' screens add for these rows are caught too. Clients, masters, products and competitions
    ''' follow, the latter also matched by the 'TESTCJC' name the screens give.
    ''' </summary>
    Friend Shared Sub Borrar_Filas()
        For Each s As String In {"DELETE FROM Servicios WHERE idCompe BETWEEN 996000 AND 996999 OR idCliente IN (99601, 99602) OR idServicio BETWEEN 9960000 AND 9969999",
                                 "DELETE FROM Clientes WHERE idCliente IN (99601, 99602) OR nbCliente LIKE 'TESTCJC%'",
                                 "DELETE FROM ClientesMaster WHERE idClienteMaster = 99601 OR nbClienteMaster LIKE 'TESTCJC%'",
                                 "DELETE FROM Productos WHERE idProducto = 99601 OR nbProducto LIKE 'TESTCJC%'",
                                 "DELETE FROM Competiciones WHERE idCompe BETWEEN 996000 AND 996999"}
            Ejecutar(s)
        Next
    End Sub

    ''' <summary>
    ''' Always clears first, so a failed earlier run cannot leave duplicate keys. It seeds two 2099
    ''' competitions of sport 1, product TC6, master 99601, and its clients 99601 and 99602, the
    ''' second with idCuarentena 1.
    ''' </summary>
    Friend Shared Sub Crear_Filas()
        Conectar()
        Borrar_Filas()
        Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idEstado, Temporada) VALUES (996001, 1, 'TESTCJC LIGA', 0, 2099), (996002, 1, 'TESTCJC COPA', 0, 2099)")
        Ejecutar("INSERT INTO Productos (idProducto, siglasProducto, nbProducto, idTipoXml) VALUES (99601, 'TC6', 'TESTCJC PRODUCTO', 0)")
        Ejecutar("INSERT INTO ClientesMaster (idClienteMaster, nbClienteMaster) VALUES (99601, 'TESTCJC MASTER')")
        Ejecutar("INSERT INTO Clientes (idCliente, nbCliente, idClienteMaster, idTipoEnvio, idCuarentena) VALUES (99601, 'TESTCJC CLIENTE', 99601, 1, 0), (99602, 'TESTCJC CUARENTENA', 99601, 1, 1)")
    End Sub

    ''' <summary>
    ''' Inserts a service straight into the table for product 99601. The siglas default to TC6 and
    ''' are overridden where a rule depends on them.
    ''' </summary>
    Private Shared Sub Servicio(ByVal id As Integer, ByVal idCompe As Integer, ByVal idCliente As Integer, Optional ByVal sSiglas As String = "TC6")
        Ejecutar("INSERT INTO Servicios (idServicio, idCompe, idCliente, idProducto, SiglasProducto) VALUES (" & id & ", " & idCompe & ", " & idCliente & ", 99601, '" & sSiglas & "')")
    End Sub

    Private Shared Function Contar(ByVal sWhere As String) As Integer
        Return CInt(Valor("SELECT COUNT(*) FROM Servicios WHERE " & sWhere))
    End Function

    ''' <summary>The window as frmMenu.btnServicios opens it (user level 99); it starts on the services view.</summary>
    Private Shared Function Abrir_Servicios() As frmServicios
        ' Sports are loaded before the window is built, and the window is kept in frmServi_MDI.
        Cargar_Deportes()
        Nivel_Usuario = 99
        frmServi_MDI = New frmServicios
        frmServi_MDI.Show()
        Return frmServi_MDI
    End Function

    ''' <summary>Runs abrir, which opens a modal dialog, then accion on that dialog, and closes it.</summary>
    Friend Shared Sub En_Dialogo(ByVal abrir As Action, ByVal accion As Action(Of Form))
        ' The dialog blocks inside abrir until it closes, so a 200 ms timer looks for it. Its Tick
        ' still fires within the modal message loop.
        Dim fallo As Exception = Nothing
        Dim f As Form = Nothing
        Dim reloj As New Timer With {.Interval = 200}
        AddHandler reloj.Tick,
            Sub()
                ' The dialog is the first open modal form that is not a message box, so messages
                ' shown meanwhile are passed over.
                f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal AndAlso x.GetType().Name <> "MessageBoxForm")
                If f Is Nothing Then Exit Sub
                ' The timer stops before acting so that a later tick cannot run accion a second
                ' time.
                reloj.Stop()
                Try
                    f.Refresh()
                    ' Exceptions from accion, including failed asserts, are caught inside the
                    ' modal loop. They are kept and rethrown once abrir returns.
                    accion(f)
                Catch ex As Exception
                    fallo = ex
                End Try
                ' Closing the dialog ends its modal loop and lets abrir return.
                f.Close()
            End Sub
        reloj.Start()
        abrir()
        ' If abrir never opened a dialog, the timer is stopped here, f stays Nothing and nothing
        ' fails.
        reloj.Stop()
        If f IsNot Nothing Then f.Dispose() ' a closed dialog left to the finalizer upsets Mono's GDI+
        ' The new exception keeps the original message and carries the original as its inner
        ' exception.
        If fallo IsNot Nothing Then Throw New Exception(fallo.Message, fallo)
    End Sub

    ''' <summary>
    ''' Returns one column's values as strings in grid order.
    ''' </summary>
    Private Shared Function Ids(ByVal dgv As DataGridView, ByVal sCol As String) As List(Of String)
        Return dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(sCol).Value)).ToList()
    End Function

    <Fact>
    Public Sub Clientes_master_alta_busqueda_modificacion_y_baja()
        Crear_Filas()
        Try
            Using msg As New EquiposTests.Mensajes, mdi = Abrir_Servicios()
                mdi.menuFrmCLI_MASTER.PerformClick()
                Dim frm = frmServi_CLI
                frm.txt_nbCliente.Text = "TESTCJC MASTER DOS"
                frm.txt_Contacto1_Nombre.Text = "TESTCJC ANA"
                frm.btnAceptar.PerformClick()
                Dim id As Integer = CInt(Valor("SELECT idClienteMaster FROM ClientesMaster WHERE nbClienteMaster = 'TESTCJC MASTER DOS' AND Contacto1_Nombre = 'TESTCJC ANA'"))

                ' Search by name and by contact.
                frm.txt_nbCliente.Text = "TESTCJC MASTER DOS"
                frm.btnBuscar.PerformClick()
                ' Searching by name and, separately, by contact must each return only the new
                ' master.
                Assert.Equal({CStr(id)}, Ids(frm.dgvCLI, "idCliente"))
                frm.txt_nbCliente.Text = ""
                frm.txt_Contacto1_Nombre.Text = "TESTCJC ANA"
                frm.btnBuscar.PerformClick()
                Assert.Equal({CStr(id)}, Ids(frm.dgvCLI, "idCliente"))

                ' Clicking the master lists its delivery clients; a second master of the same name is refused.
                EquiposTests.Clic(frm.dgvCLI, 0, 1)
                frm.txt_nbCliente.Text = "TESTCJC MASTER"
                frm.btnModificar.PerformClick()
                Assert.Contains("YA EXISTE UN CLIENTE CON EL MISMO NOMBRE", msg.Textos)
                frm.txt_nbCliente.Text = "TESTCJC MASTER TRES"
                frm.btnModificar.PerformClick()
                Assert.Equal(id, CInt(Valor("SELECT idClienteMaster FROM ClientesMaster WHERE nbClienteMaster = 'TESTCJC MASTER TRES'")))

                ' Deleting a master deletes its delivery clients (their services stay).
                frm.txt_nbCliente.Text = "TESTCJC MASTER"
                frm.btnBuscar.PerformClick()
                EquiposTests.Clic(frm.dgvCLI, 0, 1)
                ' Both seeded clients belong to master 99601. The ids are sorted so the grid's
                ' order does not matter.
                Assert.Equal({"99601", "99602"}, Ids(frm.dgvCLIenv, "idCliente").OrderBy(Function(s) s).ToArray())
                Servicio(9960001, 996001, 99601)
                frm.btnEliminar.PerformClick()
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM ClientesMaster WHERE idClienteMaster = 99601")))
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Clientes WHERE idClienteMaster = 99601")))
                ' The service of client 99601 remains although its client was deleted with the
                ' master.
                Assert.Equal(1, Contar("idServicio = 9960001"))
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub Clientes_de_envio_alta_cuarentena_busqueda_y_baja()
        Crear_Filas()
        Try
            Using msg As New EquiposTests.Mensajes, mdi = Abrir_Servicios()
                mdi.menuFrmCLI_ENVIOS.PerformClick()
                Dim frm = frmServi_CLI
                ' The client goes under master 99601. Send type 1 needs an FTP address, so the
                ' first Aceptar is refused.
                Elegir(frm.cbCli, 99601)
                frm.txt_nbCliente.Text = "TESTCJC ENVIO"
                Elegir(frm.cb_idTipoEnvio, 1)
                frm.btnAceptar.PerformClick()
                Assert.Contains("DEBE INTRODUCIR 'Dirección FTP' DE ENVÍO DEL CLIENTE", msg.Textos)
                frm.txt_Envio_ftp_Host.Text = "ftp.testcjc"
                frm.txt_Envio_ftp_Usuario.Text = "usu"
                frm.txt_Envio_ftp_Password.Text = "pwd"
                frm.txt_Contacto2_email.Text = "b@testcjc"
                frm.btnAceptar.PerformClick()
                Dim id As Integer = CInt(Valor("SELECT idCliente FROM Clientes WHERE nbCliente = 'TESTCJC ENVIO' AND idClienteMaster = 99601 AND Envio_ftp_Host = 'ftp.testcjc' AND idTipoEnvio = 1"))

                ' Search on the FTP host and on a contact's mail.
                frm.txt_Envio_ftp_Host.Text = "ftp.testcjc"
                frm.btnBuscar.PerformClick()
                Assert.Equal({CStr(id)}, Ids(frm.dgvCLI, "idCliente"))
                frm.txt_Envio_ftp_Host.Text = ""
                frm.txt_Contacto2_email.Text = "b@testcjc"
                frm.btnBuscar.PerformClick()
                Assert.Equal({CStr(id)}, Ids(frm.dgvCLI, "idCliente"))

                ' Putting the client in quarantine puts its services in quarantine.
                Servicio(9960001, 996001, id)
                EquiposTests.Clic(frm.dgvCLI, 0, 1)
                frm.chk_idCuarentena.Checked = True
                frm.btnModificar.PerformClick()
                ' Saving the client with quarantine ticked also sets idCuarentena on its existing
                ' service.
                Assert.Equal(1, Contar("idServicio = 9960001 AND idCuarentena = 1"))

                ' Deleting it deletes its services.
                EquiposTests.Clic(frm.dgvCLI, EquiposTests.Fila(frm.dgvCLI, "idCliente", id), 1)
                frm.btnEliminar.PerformClick()
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Clientes WHERE idCliente = ?", id)))
                ' Unlike deleting a master, deleting a client also deletes its services.
                Assert.Equal(0, Contar("idServicio = 9960001"))
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub Productos_alta_modificacion_y_baja()
        Crear_Filas()
        Try
            Using msg As New EquiposTests.Mensajes, mdi = Abrir_Servicios()
                mdi.menuFrmPRODUCT.PerformClick()
                Dim frm = frmServi_PRO
                frm.txt_siglasProducto.Text = "TC6"
                frm.txt_nbProducto.Text = "TESTCJC NUEVO"
                Elegir(frm.cb_idTipoProducto, 1)
                Elegir(frm.cb_idTipoXml, 1)
                frm.btnAceptar.PerformClick()
                ' TC6 belongs to the seeded product, so the first save is refused. Only after the
                ' siglas change to TC7 is the product created.
                Assert.Contains("YA EXISTE UN PRODUCTO CON LAS MISMAS SIGLAS", msg.Textos)
                frm.txt_siglasProducto.Text = "TC7"
                frm.btnAceptar.PerformClick()
                Dim id As Integer = CInt(Valor("SELECT idProducto FROM Productos WHERE siglasProducto = 'TC7' AND nbProducto = 'TESTCJC NUEVO' AND idTipoXml = 1"))

                EquiposTests.Clic(frm.dgvMnto, EquiposTests.Fila(frm.dgvMnto, "idProducto", id), 1)
                frm.txt_nbProducto.Text = "TESTCJC NUEVO BIS"
                frm.btnModificar.PerformClick()
                ' Renaming the product keeps its siglas TC7.
                Assert.Equal("TC7", Valor("SELECT siglasProducto FROM Productos WHERE idProducto = ? AND nbProducto = 'TESTCJC NUEVO BIS'", id))

                EquiposTests.Clic(frm.dgvMnto, EquiposTests.Fila(frm.dgvMnto, "idProducto", id), 1)
                frm.btnEliminar.PerformClick()
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Productos WHERE idProducto = ?", id)))
                Assert.DoesNotContain(CStr(id), Ids(frm.dgvMnto, "idProducto"))
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    ''' <summary>Ticks a row of a selection grid by clicking its check cell.</summary>
    Private Shared Sub Marcar(ByVal dgv As DataGridView, ByVal sChk As String, ByVal sCol As String, ByVal id As Object)
        ' Clicks column sChk of the row whose sCol holds id; Fila fails if there is no such row.
        EquiposTests.Clic(dgv, EquiposTests.Fila(dgv, sCol, id), dgv.Columns(sChk).Index)
    End Sub

    <Fact>
    Public Sub Servicios_alta_para_los_clientes_del_master()
        Crear_Filas()
        Try
            Using msg As New EquiposTests.Mensajes, mdi = Abrir_Servicios()
                ' The window opens on the services view, so frmServi_SERVI is ready without a menu
                ' click.
                Dim frm = frmServi_SERVI
                Elegir(frm.cbDep, 1)
                ' On opening every client of [TODOS] is ticked and counted; unticking them all leaves none.
                Dim n As Integer = frm.dgvCLI.RowCount
                Marcar(frm.dgvCLI, "chkCli", "idCliente", 99601)
                Assert.Equal(CStr(n - 1), frm.txtChkCli.Text)
                For i As Integer = 0 To n - 1
                    ' Each row still ticked is clicked once, which leaves no client ticked.
                    If CBool(frm.dgvCLI("chkCli", i).Value) Then EquiposTests.Clic(frm.dgvCLI, i, frm.dgvCLI.Columns("chkCli").Index)
                Next
                frm.btnAceptar.PerformClick()
                ' With no competition ticked, Aceptar is refused for that first. After a
                ' competition and a product are ticked, it is refused for the lack of a client.
                Assert.Contains("DEBE DE ELEGIR AL MENOS UNA COMPETICIÓN", msg.Textos)
                Marcar(frm.dgvCom, "chkCom", "idCompe", 996001)
                Marcar(frm.dgvPro, "chkPro", "idProducto", 99601)
                Assert.Equal(CObj(True), frm.dgvPro("chkPro", EquiposTests.Fila(frm.dgvPro, "idProducto", 99601)).Value)
                frm.btnAceptar.PerformClick()
                Assert.Equal("DEBE DE ELEGIR AL MENOS UN CLIENTE", msg.Textos.Last())
                ' Choosing master 99601 ticks its two clients, 99601 and 99602.
                Elegir(frm.cbCli, 99601)
                Assert.Equal("2", frm.txtChkCli.Text)
                frm.btnAceptar.PerformClick()
                ' 1 competition × 1 product × 2 clients gives 2 services.
                Assert.Contains("NÚMERO DE SERVICIOS DADOS DE ALTA = 2", msg.Textos)
                ' One service per ticked client; the quarantined client's service is in quarantine.
                Assert.Equal(1, Contar("idCompe = 996001 AND idCliente = 99601 AND idProducto = 99601 AND SiglasProducto = 'TC6' AND idEquipo = 0 AND Prioridad = 2 AND idCuarentena = 0"))
                Assert.Equal(1, Contar("idCompe = 996001 AND idCliente = 99602 AND idCuarentena = 1"))
                ' Agenda (type 4): the alias stands in idEquipo, so saving again finds the rows and changes their priority.
                Ejecutar("INSERT INTO Productos (idProducto, siglasProducto, nbProducto, idTipoXml) VALUES (99602, 'TA6', 'TESTCJC AGENDA', 4)")
                Elegir(frm.cbTipoXml, 4)
                ' Agenda type 4 with cbRkg 50 is saved once. A second save with priority 1 then
                ' finds the existing rows.
                Elegir(frm.cbRkg, 50)
                Marcar(frm.dgvPro, "chkPro", "idProducto", 99602)
                frm.btnAceptar.PerformClick()
                Elegir(frm.cbPri, 1)
                frm.btnAceptar.PerformClick()
                ' Two rows, one per client, now have priority 1, and product 99602 has no other
                ' rows. So the second Aceptar updated rather than inserted.
                Assert.Equal(2, Contar("idCompe = 996001 AND idProducto = 99602 AND idEquipo = 50 AND idTabla = 99601 AND Prioridad = 1"))
                Assert.Equal(2, Contar("idProducto = 99602"))

                ' Cancel unticks everything; "all competitions" ticks every row.
                frm.btnCancelar.PerformClick()
                Assert.Equal({"0", "0", "0"}, {frm.txtChkCom.Text, frm.txtChkCli.Text, frm.txtChkPro.Text})
                Assert.False(CBool(frm.dgvCLI("chkCli", 0).Value))
                frm.btnComTodos.PerformClick()
                Assert.True(frm.dgvCom.Rows.Cast(Of DataGridViewRow).All(Function(r) CBool(r.Cells("chkCom").Value)))
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub Consulta_de_los_servicios_marcados_y_baja_de_uno()
        Crear_Filas()
        Servicio(9960001, 996001, 99601)
        Servicio(9960002, 996002, 99601)
        Try
            Using msg As New EquiposTests.Mensajes, mdi = Abrir_Servicios()
                Dim frm = frmServi_SERVI
                Elegir(frm.cbDep, 1)
                Elegir(frm.cbCli, 99601)
                Marcar(frm.dgvCom, "chkCom", "idCompe", 996001)
                Marcar(frm.dgvPro, "chkPro", "idProducto", 99601)
                ' Buscar lists the services of the ticked client, competition and product. Only
                ' 9960001 qualifies, since 9960002 is in competition 996002.
                En_Dialogo(Sub() frm.btnBuscar.PerformClick(),
                           Sub(f)
                               Dim con = DirectCast(f, frmServicios_SER_CON)
                               Assert.Equal({"9960001"}, Ids(con.dgvSer, "idServicio"))
                               ' Clicking column 1 deletes that service and removes it from the
                               ' grid.
                               EquiposTests.Clic(con.dgvSer, 0, 1)
                               Assert.Equal(0, con.dgvSer.RowCount)
                           End Sub)
                Assert.Equal(0, Contar("idServicio = 9960001"))
                Assert.Equal(1, Contar("idServicio = 9960002"))
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    ''' <summary>The check lists the faulty services and "Borrar" deletes every one listed.</summary>
    <Theory>
    <InlineData(3, 9960002)>
    <InlineData(5, 9960003)>
    <InlineData(6, 9960004)>
    Public Sub Utilidades_listan_y_borran_servicios(ByVal iModo As Short, ByVal idMalo As Integer)
        Crear_Filas()
        Servicio(9960001, 996001, 99601)
        Servicio(9960002, 996001, 99601)         ' duplicate of 9960001
        Servicio(9960003, 996002, 99699)         ' client that does not exist
        Servicio(9960004, 996999, 99601)         ' competition that does not exist
        Try
            Using msg As New EquiposTests.Mensajes, mdi = Abrir_Servicios()
                ' The array is indexed by iModo - 3: mode 3 gives duplicates, 5 gives services
                ' without a client, and 6 gives services without a competition. Slot 1 is Nothing
                ' and no case uses it.
                Dim item = {mdi.Util_Servicios_Duplicados, Nothing, mdi.Util_Servicios_Sin_Clientes, mdi.Util_Servicios_Sin_Compe}(iModo - 3)
                En_Dialogo(Sub() item.PerformClick(),
                           Sub(f)
                               Dim con = DirectCast(f, frmServicios_SER_CON)
                               Dim lista = Ids(con.dgvSer, "idServicio")
                               ' For duplicates only the second copy, 9960002, is listed, so
                               ' Borrar keeps 9960001. In every mode 9960001 must be absent from
                               ' the list.
                               Assert.Contains(CStr(idMalo), lista)
                               Assert.DoesNotContain("9960001", lista)
                               con.btnBorrar.PerformClick()
                           End Sub)
                Assert.Equal(0, Contar("idServicio = " & idMalo))
                Assert.Equal(1, Contar("idServicio = 9960001"))
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    ''' <summary>Two services whose competition and client ids run together the same way (996001 + 99601 and 99600 + 199601) are not duplicates, and "Borrar" leaves both.</summary>
    <Fact>
    Public Sub Duplicados_no_confunde_ids_que_se_leen_igual_juntos()
        Crear_Filas()
        Servicio(9960001, 996001, 99601)
        ' Joined as text, both pairs give 99600199601, so only a check comparing the two ids
        ' separately tells them apart.
        Servicio(9960005, 99600, 199601)
        Try
            Using msg As New EquiposTests.Mensajes, mdi = Abrir_Servicios()
                En_Dialogo(Sub() mdi.Util_Servicios_Duplicados.PerformClick(),
                           Sub(f)
                               Dim con = DirectCast(f, frmServicios_SER_CON)
                               Dim lista = Ids(con.dgvSer, "idServicio")
                               Assert.DoesNotContain("9960001", lista)
                               Assert.DoesNotContain("9960005", lista)
                               con.btnBorrar.PerformClick()
                           End Sub)
                Assert.Equal(1, Contar("idServicio = 9960001"))
                Assert.Equal(1, Contar("idServicio = 9960005"))
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub Clientes_y_competiciones_sin_servicios()
        Crear_Filas()
        Servicio(9960001, 996001, 99601)
        Try
            Using msg As New EquiposTests.Mensajes, mdi = Abrir_Servicios()
                ' Sport 1 is chosen on the services view before the utilities run. Client 99602
                ' and competition 996002 have no services; 99601 and 996001 have 9960001.
                Elegir(frmServi_SERVI.cbDep, 1)
                En_Dialogo(Sub() mdi.Util_Servicios_Clientes_Sin_Servicios.PerformClick(),
                           Sub(f)
                               Dim lista = Ids(DirectCast(f, frmServicios_SER_CON).dgvSer, "idCliente")
                               Assert.Contains("99602", lista)
                               Assert.DoesNotContain("99601", lista)
                           End Sub)
                En_Dialogo(Sub() mdi.Util_Servicios_Compe_Sin_Servicios.PerformClick(),
                           Sub(f)
                               Dim lista = Ids(DirectCast(f, frmServicios_SER_CON).dgvSer, "idCompe")
                               Assert.Contains("996002", lista)
                               Assert.DoesNotContain("996001", lista)
                           End Sub)
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub Borra_los_servicios_de_futbol_Opta_de_un_cliente()
        Crear_Filas()
        Servicio(9960001, 996001, 99602, "POP")  ' another client's POP marks competition 996001
        Servicio(9960002, 996001, 99601, "PRF")
        Servicio(9960003, 996001, 99601)
        Servicio(9960004, 996002, 99601, "PRF")  ' no POP in 996002
        Try
            Using msg As New EquiposTests.Mensajes, mdi = Abrir_Servicios()
                En_Dialogo(Sub() mdi.BorrarServiciosFutbolQueSeharaDesdeOptaToolStripMenuItem.PerformClick(),
                           Sub(f)
                               Dim utl = DirectCast(f, frmServicios_UTIL_SER)
                               ' In delete mode the competition combo is hidden and only the
                               ' client is chosen.
                               Assert.False(utl.cbCom.Visible)
                               Elegir(utl.cbCli, 99601)
                               utl.BtnEliminar.PerformClick()
                           End Sub)
                ' Counts follow the order 9960002, 9960003, 9960004, 9960001. Only 99601's PRF
                ' service in a competition that has a POP is deleted.
                Assert.Equal({0, 1, 1, 1}, {9960002, 9960003, 9960004, 9960001}.Select(Function(i) Contar("idServicio = " & i)).ToArray())
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    ''' <summary>Lists the client's services outside quarantine (its copy button is empty in the first commit).</summary>
    <Fact>
    Public Sub Lista_los_servicios_de_un_cliente_y_rechaza_uno_en_cuarentena()
        Crear_Filas()
        Servicio(9960001, 996001, 99601)
        Servicio(9960002, 996002, 99601)
        Try
            Using msg As New EquiposTests.Mensajes, mdi = Abrir_Servicios()
                ' After the dialog in delete mode it opens in its own mode.
                En_Dialogo(Sub() mdi.BorrarServiciosFutbolQueSeharaDesdeOptaToolStripMenuItem.PerformClick(), Sub(f) Exit Sub)
                En_Dialogo(Sub() mdi.Util_Servicios_Copiar_Servicios.PerformClick(), Sub(f) Assert.True(DirectCast(f, frmServicios_UTIL_SER).cbCom.Visible))
                En_Dialogo(Sub() mdi.Util_Servicios_Copiar_Servicios.PerformClick(),
                           Sub(f)
                               Dim utl = DirectCast(f, frmServicios_UTIL_SER)
                               Elegir(utl.cbCli, 99602)
                               ' Choosing quarantined client 99602 shows this message and clears
                               ' the selection to -1.
                               Assert.Contains("ESTE CLIENTE ESTÁ EN CUARENTENA. NO SE PUEDEN COPIAR LOS SERVICIOS", msg.Textos)
                               Assert.Equal(-1, utl.cbCli.SelectedIndex)
                               Elegir(utl.cbCli, 99601)
                               Elegir(utl.cbDep, 1)
                               Elegir(utl.cbCom, 996002)
                               ' With client 99601, sport 1 and competition 996002 chosen, only
                               ' 9960002 is listed.
                               Assert.Equal({"9960002"}, Ids(utl.dgvSer, "idServicio"))
                           End Sub)
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

End Class
