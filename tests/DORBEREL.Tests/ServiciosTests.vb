''' <summary>
''' PRODUCTOS, CLIENTES Y SERVICIOS (frmServicios and its children): assign services, list
''' and delete them (SER_CON), clients, products, export a product's collaborator
''' services. Own rows: ids 99061-99063, names 'TestDor…', product siglas 'TZ'/'TY'.
''' </summary>
Public Class ServiciosTests
    Implements IDisposable

    ''' <summary>
    ''' Holds the SERVICIOS window a test opened, so Dispose can close it; it stays Nothing in a
    ''' test that never calls Abrir.
    ''' </summary>
    Private mdi As frmServicios

    ''' <summary>
    ''' Leftover rows are deleted before the inserts so a failed run cannot clash with the fixed ids
    ''' 99061/99062. Competition 99061 gets both teams and 99062 gets none. Nivel_Usuario 99 lets
    ''' the deletions through; one test lowers it to 88 to be refused.
    ''' </summary>
    Public Sub New()
        Abrir_Base()
        Nivel_Usuario = 99
        Borrar_Filas()
        Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idEstado) VALUES (99061, 1, 'TestDorLiga', 0), (99062, 1, 'TestDorCopa', 0)")
        Ejecutar("INSERT INTO Equipos (idEquipo, nbEquipo, idDeporte) VALUES (99061, 'TestDorLocal', 1), (99062, 'TestDorVisitante', 1)")
        Ejecutar("INSERT INTO EquiposTemporadas (idCompe, idEquipo) VALUES (99061, 99061), (99061, 99062)")
        Ejecutar("INSERT INTO Agencia_Clientes (idCliente, nbCliente, email, PrecioFijo) VALUES (99061, 'TestDorCliente', 'cli@test.example', 300.25), (99062, 'TestDorOtro', 'otro@test.example', 0)")
        Ejecutar("INSERT INTO Agencia_Productos (idProducto, siglasProducto, nbProducto, ncProducto, idTipoProducto) VALUES (99061, 'TZ', 'TestDorCronica', 'TestDor cronica', 1)")
    End Sub

    ''' <summary>
    ''' No team is chosen, so a single service is given for all teams (idEquipo 0). chkLoc ticked
    ''' gives chkLoc 1 and chkVis 0.
    ''' </summary>
    <Fact>
    Public Sub Aceptar_da_de_alta_el_servicio_de_todos_los_equipos()
        Abrir(Nothing)
        Dim f As frmServicios_SER = frmServi_SERVI
        Clic_Celda(f.dgvCom, Fila(f.dgvCom, "idCompe", 99061), "chkCom")
        Assert.Equal(CObj(True), f.dgvCom("chkCom", Fila(f.dgvCom, "idCompe", 99061)).Value)
        Assert.Equal(2, f.dgvEqu.RowCount)
        Clic_Celda(f.dgvCLI, Fila(f.dgvCLI, "idCliente", 99061), "chkCli")
        Clic_Celda(f.dgvPro, Fila(f.dgvPro, "idProducto", 99061), "chkPro")
        f.chkLoc.Checked = True
        Using c As New Contestador
            f.btnAceptar.PerformClick()
            Assert.Equal({"NÚMERO DE SERVICIOS DADOS DE ALTA = 1"}, c.Textos)
        End Using
        Dim ser As DataTable = Leer("SELECT SiglasProducto, idEquipo, chkLoc, chkVis FROM Agencia_Servicios WHERE idCompe = 99061 AND idCliente = 99061")
        Assert.Equal(1, ser.Rows.Count)
        ' Every field is compared as text: siglas TZ, team 0, chkLoc 1, chkVis 0.
        Assert.Equal({"TZ", "0", "1", "0"}, ser.Rows(0).ItemArray.Select(Function(v) CStr(v)).ToArray())
        ' A second competition ticked: its teams are not listed, and each competition gets its service.
        Clic_Celda(f.dgvCom, Fila(f.dgvCom, "idCompe", 99062), "chkCom")
        Using c As New Contestador
            f.btnAceptar.PerformClick()
            Assert.Equal({"NÚMERO DE SERVICIOS DADOS DE ALTA = 2"}, c.Textos)
        End Using
        ' The message counts 2, yet the table holds only one row per competition, with no second
        ' row for 99061.
        Assert.Equal({"99061 0", "99062 0"}, Leer("SELECT CONCAT(idCompe, ' ', idEquipo) FROM Agencia_Servicios WHERE idCliente = 99061 ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    ''' <summary>
    ''' The grid cell is set directly rather than clicked, so the test also writes the ticked-team
    ''' count "1" into txtChkEqu itself. The first Aceptar, with neither home nor away ticked, is
    ''' refused; the second, with chkVis, goes through.
    ''' </summary>
    <Fact>
    Public Sub Aceptar_con_equipos_elegidos_da_uno_por_equipo_y_exige_casa_o_fuera()
        ' The same service already given for team 99062, for team 99061 and for all teams (0).
        Ejecutar("INSERT INTO Agencia_Servicios (idServicio, idCliente, idCompe, idProducto, SiglasProducto, idEquipo) VALUES (99061, 99061, 99061, 99061, 'TZ', 99062), (99062, 99061, 99061, 99061, 'TZ', 99061), (99063, 99061, 99061, 99061, 'TZ', 0)")
        Abrir(Nothing)
        Dim f As frmServicios_SER = frmServi_SERVI
        Clic_Celda(f.dgvCom, Fila(f.dgvCom, "idCompe", 99061), "chkCom")
        f.opcEquUno.Checked = True
        f.dgvEqu.Item("chkEqu", Fila(f.dgvEqu, "idEquipo", 99062)).Value = True
        f.txtChkEqu.Text = "1"
        Clic_Celda(f.dgvCLI, Fila(f.dgvCLI, "idCliente", 99061), "chkCli")
        Clic_Celda(f.dgvPro, Fila(f.dgvPro, "idProducto", 99061), "chkPro")
        Using c As New Contestador
            f.btnAceptar.PerformClick()
            f.chkVis.Checked = True
            f.btnAceptar.PerformClick()
            Assert.Equal({"DEBE DE ELEGIR SI EL EQUIPO JUEGA EN CASA Y/O FUERA DE CASA", "NÚMERO DE SERVICIOS DADOS DE ALTA = 1"}, c.Textos)
        End Using
        ' Still three rows: the existing service for team 99062 now has chkVis 1, no new row was
        ' inserted, and the services for team 99061 and for all teams (0) are untouched.
        Assert.Equal({"99061 99062 1", "99062 99061 0", "99063 0 0"}, Leer("SELECT CONCAT(idServicio, ' ', idEquipo, ' ', chkVis) FROM Agencia_Servicios WHERE idCompe = 99061 AND idCliente = 99061 ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    ''' <summary>
    ''' Cancelar clears the ticks and resets the ticked-competition count to "0", but keeps the
    ''' grids' data.
    ''' </summary>
    <Fact>
    Public Sub Cancelar_desmarca_y_deja_los_datos()
        Abrir(Nothing)
        Dim f As frmServicios_SER = frmServi_SERVI
        Dim iCom As Integer = Fila(f.dgvCom, "idCompe", 99061), iCli As Integer = Fila(f.dgvCLI, "idCliente", 99061)
        Clic_Celda(f.dgvCom, iCom, "chkCom")
        Clic_Celda(f.dgvCLI, iCli, "chkCli")
        f.btnCancelar.PerformClick()
        Assert.False(CBool(f.dgvCom("chkCom", iCom).Value))
        Assert.False(CBool(f.dgvCLI("chkCli", iCli).Value))
        Assert.Equal("TestDorCliente", f.dgvCLI("nbCliente", iCli).Value)
        Assert.Equal("0", f.txtChkCom.Text)
    End Sub

    ''' <summary>
    ''' Service 99061 matches the ticked competition, client and product, while 99062 has another
    ''' client and 99063 another competition. The result window is modal, so the work inside it is
    ''' done from Contestador.Paso.
    ''' </summary>
    <Fact>
    Public Sub Consultar_lista_los_servicios_marcados_y_el_clic_borra()
        Ejecutar("INSERT INTO Agencia_Servicios (idServicio, idCliente, idCompe, idProducto, SiglasProducto, chkLoc) VALUES (99061, 99061, 99061, 99061, 'TZ', 1), (99062, 99062, 99061, 99061, 'TZ', 1), (99063, 99061, 99062, 99061, 'TZ', 1)")
        Abrir(Nothing)
        Dim f As frmServicios_SER = frmServi_SERVI
        Clic_Celda(f.dgvCom, Fila(f.dgvCom, "idCompe", 99061), "chkCom")
        Clic_Celda(f.dgvCLI, Fila(f.dgvCLI, "idCliente", 99061), "chkCli")
        Clic_Celda(f.dgvPro, Fila(f.dgvPro, "idProducto", 99061), "chkPro")
        Dim listados As New List(Of Integer)
        Using c As New Contestador With {.Respuesta = DialogResult.Yes}
            ' Paso runs every 150 ms with each visible form, including frmServicios, which is why
            ' other forms are skipped by the TryCast.
            c.Paso = Sub(frm)
                         Dim con = TryCast(frm, frmServicios_SER_CON)
                         If con Is Nothing Then Exit Sub
                         ' The window manager activates a new window; Xvfb has none, so the event is raised here.
                         If bActivate Then GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(con, {EventArgs.Empty})
                         ' The rows are recorded before the click deletes one. Once closed, the
                         ' window is no longer visible, so it is not handled again.
                         For i As Integer = 0 To con.dgvSer.RowCount - 1
                             listados.Add(CInt(con.dgvSer("idServicio", i).Value))
                         Next
                         ' Clicking row 0 asks for confirmation; Yes deletes that service.
                         Clic_Celda(con.dgvSer, 0)
                         con.Close()
                     End Sub
            f.btnBuscar.PerformClick()
            Assert.Equal({"SE VA A ELIMIAR EL SERVICIO" & vbCr & vbCr & "¿ESTÁS SEGURO ?", "SERVICIO BORRADO"}, c.Textos)
        End Using
        Assert.Equal({99061}, listados)
        ' Only 99061 is gone; the two unlisted services remain.
        Assert.Equal({99062, 99063}, Leer("SELECT idServicio FROM Agencia_Servicios WHERE idServicio BETWEEN 99061 AND 99063 ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub Cliente_alta_modificacion_precios_y_baja()
        Ejecutar("INSERT INTO Agencia_Servicios (idServicio, idCliente, idCompe, idProducto, SiglasProducto) VALUES (99061, 99061, 99061, 99061, 'TZ')")
        ' Taken before the new client is added, because the test expects the new client to get
        ' MAX(idCliente) + 1. For example, a highest id of 99062 gives 99063.
        Dim iNuevo As Integer = CInt(Leer("SELECT MAX(idCliente) + 1 FROM Agencia_Clientes").Rows(0)(0))
        Abrir("menuFrmCLI_ENVIOS")
        Dim f As frmServicios_CLI = frmServi_CLI
        Using c As New Contestador With {.Respuesta = DialogResult.Yes}
            f.txt_nbCliente.Text = "TestDorNuevo"
            f.txt_HoraCierre.Text = "23:00"
            f.chk_FormaPago.Checked = True
            f.txt_PrecioFijo.Text = "500,5"   ' Pago Mensual typed the Spanish way
            f.btnAceptar.PerformClick()
            Clic_Celda(f.dgvCLI, Fila(f.dgvCLI, "idCliente", 99061))
            Clic_Celda(f.dgvCLI, Fila(f.dgvCLI, "idCliente", 99061))   ' a second click lists its services once
            ' Column 3 of dgvSER holds the product siglas; exactly one row means the two clicks
            ' did not list it twice.
            Assert.Equal({"TZ"}, f.dgvSER.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value)).ToArray())
            f.txt_Localidad.Text = "Soria"
            ' Column 1 holds the service price; "12,5" is saved as Precio 12.5.
            f.dgvSER.Item(1, 0).Value = "12,5"
            f.btnModificar.PerformClick()
            ' Client 99062 has no services and is deleted after the Yes answer.
            Clic_Celda(f.dgvCLI, Fila(f.dgvCLI, "idCliente", 99062))
            f.btnEliminar.PerformClick()
            Assert.Equal({"CLIENTE DADO DE ALTA", "CLIENTE MODIFICADO", "ESTE CLIENTE SE ELIMINRÁ DE LA BASE DE DATOS" & vbCr & vbCr & "¿ ESTÁS SEGURO ?", "CLIENTE ELIMINADO"}, c.Textos)
        End Using
        Assert.Equal("TestDorNuevo 500.50", Leer("SELECT CONCAT(nbCliente, ' ', PrecioFijo) FROM Agencia_Clientes WHERE idCliente = ?", iNuevo).Rows(0)(0))
        ' Modificar changed Localidad but kept the price of 300.25 inserted in the constructor.
        Assert.Equal("Soria 300.25", Leer("SELECT CONCAT(Localidad, ' ', PrecioFijo) FROM Agencia_Clientes WHERE idCliente = 99061").Rows(0)(0))
        Assert.Equal(12.5D, CDec(Leer("SELECT Precio FROM Agencia_Servicios WHERE idServicio = 99061").Rows(0)(0)))
        Assert.Equal(0, Leer("SELECT * FROM Agencia_Clientes WHERE idCliente = 99062").Rows.Count)
    End Sub

    ''' <summary>
    ''' The default OK answer is used throughout. The repeated name is refused, "doce" in price
    ''' column 2 is rejected, and at level 88 deletion is refused, so client 99061 survives.
    ''' </summary>
    <Fact>
    Public Sub Cliente_rechaza_nombre_repetido_precio_erroneo_y_baja_sin_nivel()
        Ejecutar("INSERT INTO Agencia_Servicios (idServicio, idCliente, idCompe, idProducto, SiglasProducto) VALUES (99061, 99061, 99061, 99061, 'TZ')")
        Abrir("menuFrmCLI_ENVIOS")
        Dim f As frmServicios_CLI = frmServi_CLI
        Using c As New Contestador
            f.txt_nbCliente.Text = "TestDorOtro"
            f.btnAceptar.PerformClick()
            Clic_Celda(f.dgvCLI, Fila(f.dgvCLI, "idCliente", 99061))
            f.dgvSER.Item(2, 0).Value = "doce"
            f.btnModificar.PerformClick()
            Nivel_Usuario = 88
            f.btnEliminar.PerformClick()
            Assert.Equal({"YA EXISTE UN CLIENTE CON EL MISMO NOMBRE", "LOS PRECIOS MARCADOS EN ROJO SON ERRONEOS", "OPCIÓN NO PERMITIDA"}, c.Textos)
        End Using
        Assert.Equal(1, Leer("SELECT * FROM Agencia_Clientes WHERE idCliente = 99061").Rows.Count)
    End Sub

    <Fact>
    Public Sub Producto_alta_modificacion_y_baja()
        Abrir("menuFrmPRODUCT")
        Dim f As frmServicios_PRO = frmServi_PRO
        Using c As New Contestador With {.Respuesta = DialogResult.Yes}
            f.txt_siglasProducto.Text = "TY"
            f.txt_nbProducto.Text = "TestDorFoto"
            f.txt_ncProducto.Text = "TestDor foto completa"
            f.cb_idTipoProducto.SelectedIndex = 1
            ' A non-numeric collaborator price is refused; the next Aceptar with "20" adds product
            ' TY.
            f.txt_PrecioColab.Text = "abc"
            f.btnAceptar.PerformClick()
            f.txt_PrecioColab.Text = "20"
            f.btnAceptar.PerformClick()
            Clic_Celda(f.dgvMnto, Fila(f.dgvMnto, "siglasProducto", "TY"))
            f.txt_PrecioCli.Text = "35,5"   ' typed the Spanish way
            f.btnModificar.PerformClick()
            Clic_Celda(f.dgvMnto, Fila(f.dgvMnto, "idProducto", 99061))
            f.btnEliminar.PerformClick()
            Assert.Equal({"EL PRECIO DEL COLABORADOR DEBE DE SER UN VALOR NUMÉRICO", "PRODUCTO DADO DE ALTA", "PRODUCTO MODIFICADO", "ESTE PRODUCTO SE ELIMINRÁ DE LA BASE DE DATOS" & vbCr & vbCr & "¿ ESTÁS SEGURO ?", "PRODUCTO ELIMINADO"}, c.Textos)
        End Using
        Dim pro As DataRow = Leer("SELECT nbProducto, PrecioColab, PrecioCli FROM Agencia_Productos WHERE siglasProducto = 'TY'").Rows(0)
        Assert.Equal({"TestDorFoto", "20,00", "35,50"}, pro.ItemArray.Select(Function(v) CStr(v)).ToArray())
        Assert.Equal(0, Leer("SELECT * FROM Agencia_Productos WHERE idProducto = 99061").Rows.Count)
        ' The grid is refreshed after deletion, so the product's row is gone.
        Assert.Equal(-1, Fila(f.dgvMnto, "idProducto", 99061))
    End Sub

    <Fact>
    Public Sub Listar_exporta_los_servicios_del_producto_y_valida_fechas()
        Ejecutar("INSERT INTO Agencia_Colaboradores (idColaborador, Nombre, Apellido1, Apellido2) VALUES (99064, 'TestDorNombre', 'Ape1', 'Ape2')")
        Ejecutar("INSERT INTO Agencia_Planificacion (idCompe, idColaborador, SiglasProducto, Fecha) VALUES (99061, 99064, 'TZ', '20300105'), (99061, 99064, 'TZ', '20300301')")
        Abrir("menuFrmPRODUCT")
        Dim f As frmServicios_PRO = frmServi_PRO
        Clic_Celda(f.dgvMnto, Fila(f.dgvMnto, "idProducto", 99061))
        ' The export file is written under this drive, at the path built on the next line.
        Unidad_Servidor = "c:"
        ' The name holds today's date, and the space after "TZ_" is part of what the form writes.
        Dim sFichero As String = "c:\drasara\doc\TZ_ " & Format(Now, "yyyyMMdd") & ".txt"
        Using c As New Contestador
            f.TxtFec1.Text = "20300201" : f.TxtFec2.Text = "20300101"
            f.BtnLis.PerformClick()
            ' TxtFec2 is still 20300101, so this run trips only the lower limit 20140101.
            f.TxtFec1.Text = "20130101"
            f.BtnLis.PerformClick()
            f.TxtFec1.Text = "20300101" : f.TxtFec2.Text = "20300131"
            f.BtnLis.PerformClick()
            Assert.Equal({"Fecha 'Desde' mayor que fecha hasta.", "Fecha 'Desde' muy pequeña (no menor 20140101).", "Fichero Excel generado, archivo: " & sFichero}, c.Textos)
        End Using
        ' Only the planning row of 20300105 falls between 20300101 and 20300131. Its fields are
        ' separated by ";", with the surnames before the name.
        Assert.Equal({"99061;TestDorLiga;20300105;Ape1 Ape2, TestDorNombre;"}, IO.File.ReadAllLines(sFichero))
    End Sub

    ''' <summary>Opens the SERVICIOS window as the menu does, then the tool strip button (if any).</summary>
    Private Sub Abrir(sBoton As String)
        ' frmServi_MDI is set before Show, as the menu does, since the child windows are reached
        ' through it.
        mdi = New frmServicios()
        frmServi_MDI = mdi
        mdi.Show()
        ' Buttons are looked up by name in ToolStripSER; with Nothing, only the main window opens.
        If sBoton IsNot Nothing Then mdi.ToolStripSER.Items(sBoton).PerformClick()
        ' Lets the shown windows finish loading their grids before the test reads them.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Compares as strings, so integer and text keys both match; returns -1 when no row has the
    ''' value.
    ''' </summary>
    Private Shared Function Fila(dgv As DataGridView, sColumna As String, valor As Object) As Integer
        For i As Integer = 0 To dgv.RowCount - 1
            If CStr(dgv(sColumna, i).Value) = CStr(valor) Then Return i
        Next
        Return -1
    End Function

    Private Shared Sub Borrar_Filas()
        ' Child rows are deleted before the teams and competitions they point to. Services are
        ' matched by id or by competition, catching the ones the form itself adds.
        Ejecutar("DELETE FROM Agencia_Servicios WHERE idServicio BETWEEN 99061 AND 99063 OR idCompe IN(99061, 99062)")
        Ejecutar("DELETE FROM Agencia_Planificacion WHERE idCompe = 99061")
        Ejecutar("DELETE FROM Agencia_Colaboradores WHERE idColaborador = 99064")
        ' The name pattern also removes the client added through the form under its new id.
        Ejecutar("DELETE FROM Agencia_Clientes WHERE idCliente IN(99061, 99062) OR nbCliente LIKE 'TestDor%'")
        Ejecutar("DELETE FROM Agencia_Productos WHERE idProducto = 99061 OR siglasProducto = 'TY'")
        Ejecutar("DELETE FROM EquiposTemporadas WHERE idCompe = 99061")
        Ejecutar("DELETE FROM Equipos WHERE idEquipo IN(99061, 99062)")
        Ejecutar("DELETE FROM Competiciones WHERE idCompe IN(99061, 99062)")
    End Sub

    ''' <summary>
    ''' Cleanup runs even when a test fails midway, so the fixed ids are free for the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If mdi IsNot Nothing Then mdi.Dispose()
        Borrar_Filas()
    End Sub

End Class
