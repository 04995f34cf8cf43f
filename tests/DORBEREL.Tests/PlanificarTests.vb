Imports System.IO

''' <summary>
''' Rows shared by the planning tests (PlanificarTests, RedactoresTests, EnviosTests): competition
''' 9941 with two matches on 19-02-2030, clients 9941 (two addresses) and 9942, products T4C
''' (crónica) and T4F (fotos), services 9941-9943, collaborator 99411 and redactor 9941. With
''' bPlanificar the crónica and the photos of client 9941 are planned (idEstado 1), as
''' FrmPlanificar_Colaboradores leaves them.
''' </summary>
Module DatosPlanificar

    ''' <summary>
    ''' The match day as the forms show and take it; it is stored in Calendario as 20300219.
    ''' </summary>
    Public Const DIA As String = "19-02-2030"

    Public Sub Crear(bPlanificar As Boolean)
        Abrir_Base()
        Nivel_Usuario = 99
        idServidorCorreo = 1 : Correo_Leer_TextosCorreo()   ' as frmMenu sets them at start
        ' Removes rows that a failed earlier run may have left, so the inserts below do not meet
        ' duplicate ids.
        Borrar()
        Ejecutar("INSERT INTO Competiciones (idCompe, nbCompe, idEstado, opcAgencia, idDeporte) VALUES (9941, 'Liga Test 9941', 0, 1, 1)")
        ' Two matches on the same day: idCal 1 with local team 99411 at 2000, and idCal 2 with
        ' local team 99413 at 1800.
        Ejecutar("INSERT INTO Calendario (idCompe, idCal, Jornada, idLoc, idVis, nbLoc, nbVis, Fecha, Hora) VALUES (9941, 1, 4, 99411, 99412, 'Local B', 'Visitante B', '20300219', '2000'), (9941, 2, 4, 99413, 99414, 'Otro Local', 'Otro Visitante', '20300219', '1800')")
        ' Client 9941 keeps two addresses separated by ";". The mail test expects both in the To
        ' header, joined by ", ".
        Ejecutar("INSERT INTO Agencia_Clientes (idCliente, nbCliente, email) VALUES (9941, 'Cliente Test 9941', 'cliente9941@correo.example;copia9941@correo.example'), (9942, 'Cliente Test 9942', 'cliente9942@correo.example')")
        ' T4F has an empty ncProducto. The mail test expects the crónica listed by its ncProducto
        ' and the photos by nbProducto.
        Ejecutar("INSERT INTO Agencia_Productos (idProducto, siglasProducto, nbProducto, ncProducto, idTipoProducto, PrecioColab) VALUES (9941, 'T4C', 'Crónica T4', 'Crónica del partido T4', 1, 40), (9942, 'T4F', 'Fotos T4', '', 2, 25)")
        ' Services 9941 and 9942 (crónica and photos) are for client 9941 on team 99411, so match
        ' 1. Service 9943 (crónica) is for client 9942 on team 99413, so match 2.
        Ejecutar("INSERT INTO Agencia_Servicios (idServicio, idCliente, idCompe, idProducto, SiglasProducto, idEquipo, chkLoc, Precio) VALUES (9941, 9941, 9941, 9941, 'T4C', 99411, 1, 90), (9942, 9941, 9941, 9942, 'T4F', 99411, 1, 60), (9943, 9942, 9941, 9941, 'T4C', 99413, 1, 70)")
        Ejecutar("INSERT INTO Agencia_Colaboradores (idColaborador, Nombre, Apellido1, Apellido2, Tipo, PorIRPF) VALUES (99411, 'Ana', 'Cronista', 'T4', 1, 15)")
        Ejecutar("INSERT INTO Documentadores (idDoc, nbDoc, idTipoDoc, Empleado, NivelAcceso) VALUES (9941, 'ZZ REDACTOR 9941', 2, 1, 88)")
        If Not bPlanificar Then Exit Sub
        ' Each pair is the product's initials and its idTipoProducto, bound in that order to the
        ' two ? marks.
        For Each s As String() In {New String() {"T4C", "1"}, New String() {"T4F", "2"}}
            Ejecutar("INSERT INTO Agencia_Planificacion (idCompe, idCliente, idCal, idLoc, idVis, idDeporte, SiglasProducto, idTipoProducto, idColaborador, idColaboradorPago, Jornada, nbLoc, nbVis, Partido, Fecha, Hora, FechaPago, idEstado, PrecioCli, idTipoPrecioCli, PrecioColab, Localidad, Provincia) " &
                     "VALUES (9941, 9941, 1, 99411, 99412, 1, ?, ?, 99411, 99411, 4, 'Local B', 'Visitante B', 'Local B - Visitante B', '20300219', '2000', '203002', 1, 90, 1, 40, 'Burgos', 'Burgos')", s(0), s(1))
        Next
    End Sub

    Public Sub Borrar()
        ' Dependent rows go first: plannings and excluded matches, then competition, calendar,
        ' clients, products, services, collaborator and redactor.
        Ejecutar("DELETE FROM Agencia_Planificacion WHERE idCompe = 9941")
        Ejecutar("DELETE FROM Agencia_PartidosExcluidos WHERE idCompe = 9941")
        Ejecutar("DELETE FROM Competiciones WHERE idCompe = 9941")
        Ejecutar("DELETE FROM Calendario WHERE idCompe = 9941")
        Ejecutar("DELETE FROM Agencia_Clientes WHERE idCliente IN(9941, 9942)")
        Ejecutar("DELETE FROM Agencia_Productos WHERE idProducto IN(9941, 9942)")
        Ejecutar("DELETE FROM Agencia_Servicios WHERE idServicio IN(9941, 9942, 9943)")
        Ejecutar("DELETE FROM Agencia_Colaboradores WHERE idColaborador = 99411")
        Ejecutar("DELETE FROM Documentadores WHERE idDoc = 9941")
    End Sub

    ''' <summary>Row of the grid for client idCliente and product type sTP ("C"/"F"), or -1.</summary>
    Public Function Fila(dgv As DataGridView, idCliente As Integer, sTP As String, Optional sEstado As String = Nothing) As Integer
        For i As Integer = 0 To dgv.RowCount - 1
            ' Ids and TP are compared as text. The first row that matches is returned. Estado is
            ' trimmed before it is compared; "E" picks the special row.
            If CStr(dgv("idCliente", i).Value) = CStr(idCliente) AndAlso CStr(dgv("TP", i).Value) = sTP AndAlso
               (sEstado Is Nothing OrElse Trim(CStr(dgv("Estado", i).Value)) = sEstado) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>Plain text of the (base64, text/plain) body of the first delivered message with this subject.</summary>
    Public Function Cuerpo(sBuzon As String, sAsunto As String) As String
        ' Finds the subject line, then the first base64 Content-Transfer-Encoding header after it.
        Dim i As Integer = sBuzon.IndexOf("Subject: " & sAsunto)
        ' The body starts after the blank line (LF LF) that ends those headers; the +2 skips the
        ' two line feeds.
        i = sBuzon.IndexOf(vbLf & vbLf, sBuzon.IndexOf("Content-Transfer-Encoding: base64", i)) + 2
        ' The body runs up to the next blank line. The mailbox must use LF line ends for both
        ' searches to match.
        Dim sB64 As String = sBuzon.Substring(i, sBuzon.IndexOf(vbLf & vbLf, i) - i)
        ' Base64 lines are joined by removing their line feeds, then decoded as UTF-8.
        Return Text.Encoding.UTF8.GetString(Convert.FromBase64String(sB64.Replace(vbLf, "")))
    End Function

End Module

''' <summary>
''' The weekly planning board (frmPlanificar) with its options dialog
''' (frmPlanificar_Opciones), the special services (frmEspeciales) and the mail of planned
''' services to each client (frmEnvios, iOpcion_Servicios 0).
''' </summary>
Public Class PlanificarTests
    Implements IDisposable

    Public Sub New()
        Crear(False)
        ' Only the crónica of client 9941 is planned. Of the three services this leaves 1 planned
        ' (9941 C) and 2 unplanned (9941 F, 9942 C), the counts the first test checks.
        Ejecutar("INSERT INTO Agencia_Planificacion (idCompe, idCliente, idCal, SiglasProducto, idTipoProducto, idColaborador, Fecha, Hora, idEstado) VALUES (9941, 9941, 1, 'T4C', 1, 99411, '20300219', '2000', 1)")
        frmPlan_MDI = New frmPlanificar()
        frmPlan_MDI.Show()
        frmPlan_MDI.txt_FechaDesde.Text = DIA
        frmPlan_MDI.txt_FechaHasta.Text = DIA
        frmPlan_MDI.btnBuscar.PerformClick()
    End Sub

    <Fact>
    Public Sub Cuadrante_lista_los_servicios_con_su_estado()
        Dim dgv As DataGridView = frmPlan_MDI.dgvPla
        Assert.Equal("Cronista T4, Ana", dgv("nbColaborador", Fila(dgv, 9941, "C")).Value)
        Assert.Equal("Fotos T4", dgv("nbProducto", Fila(dgv, 9941, "F")).Value)
        Assert.Equal("Otro Local", dgv("nbLoc", Fila(dgv, 9942, "C")).Value)
        Assert.Equal("Planificados: 1", frmPlan_MDI.StatusStrip_PLA.Text)
        Assert.Equal("Sin Planificar: 2", frmPlan_MDI.StatusStrip_SIN.Text)
        Caja_Visible(frmPlan_MDI.txt_FechaDesde, 80) : Caja_Visible(frmPlan_MDI.txt_FechaHasta, 80)
    End Sub

    <Fact>
    Public Sub Criterios_del_cuadrante_ocultan_filas()
        Dim dgv As DataGridView = frmPlan_MDI.dgvPla
        ' Each entry is a criterion and the expected visibility of the rows 9941 C, 9941 F and
        ' 9942 C. "Crónicas" hides the photos, "Sin Planificar" hides the planned crónica, and
        ' "Planificados" keeps only that crónica.
        For Each c As Object() In {New Object() {"Crónicas", True, False, True}, New Object() {"Sin Planificar", False, True, True},
                                   New Object() {"Planificados", True, False, False}}
            frmPlan_MDI.cbCriterios.SelectedIndex = frmPlan_MDI.cbCriterios.FindStringExact(c(0))
            frmPlan_MDI.btnBuscar.PerformClick()
            Assert.Equal({c(1), c(2), c(3)}, {dgv.Rows(Fila(dgv, 9941, "C")).Visible, dgv.Rows(Fila(dgv, 9941, "F")).Visible, dgv.Rows(Fila(dgv, 9942, "C")).Visible})
        Next
        ' With every unplanned match excluded, "Sin Planificar" shows no row, not even the last one.
        Ejecutar("INSERT INTO Agencia_PartidosExcluidos (idCompe, idCliente, idCal, idLoc, idTipoProducto) VALUES (9941, 9942, 2, 99413, 1), (9941, 9941, 1, 99411, 2)")
        frmPlan_MDI.cbCriterios.SelectedIndex = frmPlan_MDI.cbCriterios.FindStringExact("Sin Planificar")
        frmPlan_MDI.btnBuscar.PerformClick()
        Assert.Equal(0, dgv.Rows.GetRowCount(DataGridViewElementStates.Visible))
    End Sub

    ''' <summary>An unplanned match is excluded and included again; a planned one cannot be excluded.</summary>
    <Fact>
    Public Sub Excluir_e_incluir_partido_desde_el_cuadrante()
        Dim dgv As DataGridView = frmPlan_MDI.dgvPla
        Using c As New Contestador
            ' Every options dialog is answered the same way, with Excluir and then close. On the
            ' same row this excludes first and includes again the next time.
            c.Paso = Sub(frm) If TypeOf frm Is frmPlanificar_Opciones Then CType(frm.Controls("btn_Excluir"), Button).PerformClick() : frm.Close()
            Clic_Celda(dgv, Fila(dgv, 9942, "C"))
            Assert.Equal(1, Leer("SELECT * FROM Agencia_PartidosExcluidos WHERE idCompe = 9941 AND idCliente = 9942 AND idCal = 2 AND idLoc = 99413 AND idTipoProducto = 1").Rows.Count)
            ' An excluded row shows its idCompe in the Excluido column.
            Assert.Equal("9941", dgv("Excluido", Fila(dgv, 9942, "C")).Value)
            Clic_Celda(dgv, Fila(dgv, 9942, "C"))
            Assert.Equal(0, Leer("SELECT * FROM Agencia_PartidosExcluidos WHERE idCompe = 9941").Rows.Count)
            Clic_Celda(dgv, Fila(dgv, 9941, "C"))
            ' The messages are checked exactly as the program writes them, misspelling included.
            ' The third is the refusal for the planned crónica.
            Assert.Equal({"PARTIDO EXCLUDIO", "PARTIDO INCLUIDO", "ESTE SERVICIO ESTÁ PLANIFICADO" & vbCr & vbCr & "PARA EXCLUIRLO DEBE DESPLANIFICARLO PRIMERO"}, c.Textos)
        End Using
        Assert.Equal(0, Leer("SELECT * FROM Agencia_PartidosExcluidos WHERE idCompe = 9941").Rows.Count)
    End Sub

    ''' <summary>A special is added from the board (Añadir Especial), then changed and deleted through its row.</summary>
    <Fact>
    Public Sub Especial_alta_modificacion_y_baja()
        Dim dgv As DataGridView = frmPlan_MDI.dgvPla
        ' The handler reads these variables when it runs, so changing them between clicks changes
        ' what the next special dialog does.
        Dim sPrecio As String = "55,5", sPrecioTel As String = "", bEliminar As Boolean = False   ' prices typed the Spanish way
        ' Yes answers the delete confirmation asked in the third step.
        Using c As New Contestador With {.Respuesta = DialogResult.Yes}
            c.Paso = Sub(frm)
                         ' Tag marks a dialog as handled, so the handler acts on it only once
                         ' while it stays open.
                         If TypeOf frm Is frmPlanificar_Opciones AndAlso frm.Tag Is Nothing Then
                             frm.Tag = "hecho"
                             frm.BeginInvoke(New Action(AddressOf CType(frm.Controls("btn_Especiales"), Button).PerformClick))
                         ElseIf TypeOf frm Is frmEspeciales AndAlso frm.Tag Is Nothing Then
                             frm.Tag = "hecho"
                             Dim esp As frmEspeciales = frm
                             ' An enabled btnAceptar is taken to mean a new special, which is
                             ' filled in. Otherwise the row's data is kept, and btnModificar is
                             ' clicked instead.
                             If esp.btnAceptar.Enabled Then Rellenar_Especial(esp)
                             esp.txt_Precio.Text = sPrecio : esp.txt_PrecioTel.Text = sPrecioTel
                             Dim b As Button = If(bEliminar, esp.btnEliminar, If(esp.btnAceptar.Enabled, esp.btnAceptar, esp.btnModificar))
                             frm.BeginInvoke(New Action(AddressOf b.PerformClick))
                         End If
                     End Sub
            frmPlan_MDI.btn_Especiales.PerformClick()
            Dim dr As DataRow = Leer("SELECT * FROM Agencia_Planificacion WHERE idCompe = 9941 AND idEspecial = 1").Rows(0)
            ' Expected values: client 9942 and match idCal 1 from Rellenar_Especial, idEstado 0,
            ' 55,5 stored as 55,50 with price type 1, and FechaPago 203002 from the February
            ' match.
            Assert.Equal({"9942", "T4C", "1", "1", "20300219", "2000", "0", "55,50", "1", "203002", "Local B - Visitante B"},
                         {CStr(dr("idCliente")), dr("SiglasProducto"), CStr(dr("idTipoProducto")), CStr(dr("idCal")), dr("Fecha"), dr("Hora"),
                          CStr(dr("idEstado")), CStr(dr("PrecioCli")), CStr(dr("idTipoPrecioCli")), dr("FechaPago"), dr("Partido")})
            Assert.True(Fila(dgv, 9942, "C", "E") >= 0)   ' the board reloaded with the special row

            ' Second pass: only the telephone price is given.
            sPrecio = "" : sPrecioTel = "95,75"
            Clic_Celda(dgv, Fila(dgv, 9942, "C", "E"))
            ' CONCAT turns the value into text on the server, so the decimal point is a dot
            ' whatever the local culture. A telephone price is stored in PrecioCli with
            ' idTipoPrecioCli 2.
            Assert.Equal("95.75 2", CStr(Leer("SELECT CONCAT(PrecioCli, ' ', idTipoPrecioCli) FROM Agencia_Planificacion WHERE idCompe = 9941 AND idEspecial = 1").Rows(0)(0)))
            bEliminar = True
            Clic_Celda(dgv, Fila(dgv, 9942, "C", "E"))
            Assert.Equal({"SERVICIO ESPECIAL GRABADO", "SERVICIO ESPECIAL MODIFICADO", "SE VA A ELIMINAR ESTE SERVICIO ESPECIAL" & Chr(13) & Chr(13) & "¿ ESTÁS SEGURO ?", "SERVICIO ESPECIAL ELIMINADO"}, c.Textos)
        End Using
        Assert.Equal(0, Leer("SELECT * FROM Agencia_Planificacion WHERE idCompe = 9941 AND idEspecial = 1").Rows.Count)
        ' After the delete the board no longer has a special row for client 9942.
        Assert.Equal(-1, Fila(dgv, 9942, "C", "E"))
    End Sub

    ''' <summary>Date, client, product, sport, competition and match as a user picks them.</summary>
    Private Shared Sub Rellenar_Especial(esp As frmEspeciales)
        esp.txt_Fecha.Text = DIA
        ' Each entry holds a combo, the wanted value and the property that is read from each item
        ' by name. The product combo is matched on indice2, the others on indice.
        For Each par In {New Object() {esp.cbCli, "9942", "indice"}, New Object() {esp.cbPro, "T4C", "indice2"}, New Object() {esp.cbDep, "1", "indice"}, New Object() {esp.cbCom, "9941", "indice"}}
            Dim cb As ComboBox = par(0)
            For i As Integer = 0 To cb.Items.Count - 1
                ' The first item whose property matches is selected; the loop stops there.
                If CStr(CallByName(cb.Items(i), par(2), CallType.Get)) = par(1) Then cb.SelectedIndex = i : Exit For
            Next
        Next
        For i As Integer = 0 To esp.dgvCal.RowCount - 1
            ' Picks match idCal 1 (Local B - Visitante B) in the form's calendar grid.
            If CStr(esp.dgvCal("idCal", i).Value) = "1" Then Clic_Celda(esp.dgvCal, i)
        Next
    End Sub

    ''' <summary>
    ''' In "Agencias Especiales" (idCompeUnico 1278) a match is added on the first free
    ''' slot of the calendar; "Modificar" changes a match's hour in the calendar and its planning.
    ''' </summary>
    <Fact>
    Public Sub Especial_da_de_alta_un_partido_y_cambia_la_hora()
        Ejecutar("UPDATE Competiciones SET idCompeUnico = 1278 WHERE idCompe = 9941")
        ' A calendar slot with no date, names or hour. The test expects Alta to offer it, showing
        ' idCal as -3 and jornada 9.
        Ejecutar("INSERT INTO Calendario (idCompe, idCal, Jornada, idLoc, idVis) VALUES (9941, 3, 9, 3, 2)")
        Dim esp As New frmEspeciales
        iOpcion_Especiales = OPC_ESP_ALTA
        esp.Show()
        Rellenar_Especial(esp)
        Using c As New Contestador
            esp.btnAlta.PerformClick()
            Assert.Equal({"-3", "9"}, {esp.txt_idCal.Text, esp.txt_Jornada.Text})
            esp.txt_nbLoc.Text = "Nuevo Local" : esp.txt_nbVis.Text = "Nuevo Visitante" : esp.txt_Precio.Text = "30"
            esp.btnAceptar.PerformClick()
            Dim dr As DataRow = Leer("SELECT nbLoc, nbVis, Fecha, Hora, idEstado FROM Calendario WHERE idCompe = 9941 AND idCal = 3").Rows(0)
            ' After Aceptar the slot gets the typed names, the day and hour, and idEstado 7.
            Assert.Equal({"Nuevo Local", "Nuevo Visitante", "20300219", "2000", "7"}, {dr(0), dr(1), dr(2), dr(3), CStr(dr(4))})
            Assert.Equal("Nuevo Local - Nuevo Visitante", Leer("SELECT Partido FROM Agencia_Planificacion WHERE idCompe = 9941 AND idEspecial = 1 AND idCal = 3").Rows(0)(0))

            ' A second form is opened to change the hour of match 1, not of the new slot.
            esp = New frmEspeciales
            esp.Show()
            Rellenar_Especial(esp)
            esp.txt_Hora.Text = "2130"
            esp.btnModificarCAL.PerformClick()
            ' Both forms' messages are recorded by the same Contestador, in order.
            Assert.Equal({"SERVICIO ESPECIAL GRABADO", "FECHA / HORA MODIFICADAS"}, c.Textos)
        End Using
        esp.Dispose()
        Assert.Equal("2130", Leer("SELECT Hora FROM Calendario WHERE idCompe = 9941 AND idCal = 1").Rows(0)(0))
        Assert.Equal("2130", Leer("SELECT Hora FROM Agencia_Planificacion WHERE idCompe = 9941 AND idCal = 1").Rows(0)(0))
        ' The board shown by frmPlan_MDI also shows the new hour.
        Assert.Equal("2130", frmPlan_MDI.dgvPla("Hora", Fila(frmPlan_MDI.dgvPla, 9941, "C")).Value)
    End Sub

    ''' <summary>Hour not HHMM, two prices, or no price answered No: nothing is saved.</summary>
    <Fact>
    Public Sub Especial_rechaza_hora_y_precios_incorrectos()
        Dim esp As New frmEspeciales
        iOpcion_Especiales = OPC_ESP_ALTA
        esp.Show()
        Rellenar_Especial(esp)
        Using c As New Contestador With {.Respuesta = DialogResult.No}
            ' Each case fails one rule in turn: hour "20:00" is not HHMM, two prices given, no
            ' price (the question is answered No), and a price that is not a number.
            For Each v As String() In {New String() {"20:00", "1", ""}, New String() {"2000", "1", "2"}, New String() {"2000", "", ""}, New String() {"2000", "x", ""}}
                esp.txt_Hora.Text = v(0) : esp.txt_Precio.Text = v(1) : esp.txt_PrecioTel.Text = v(2)
                esp.btnAceptar.PerformClick()
            Next
            ' One message per case, in the same order as the cases.
            Assert.Equal({"LA HORA DEBE SER EN FORMATO HHMM", "DEBE INTRODUCIR UN SOLO PRECIO", "NO HA INTRODUCIDO EL PRECIO DEL SERVICIO" & Chr(13) & Chr(13) & "¿ DESEA CONTINUAR ?", "EL PRECIO DEBE DE SER UN VALOR NUMÉRICO"}, c.Textos)
        End Using
        esp.Dispose()
        ' None of the four attempts wrote a special.
        Assert.Equal(0, Leer("SELECT * FROM Agencia_Planificacion WHERE idCompe = 9941 AND idEspecial = 1").Rows.Count)
    End Sub

    ''' <summary>The mail of client 9941 lists its non-excluded matches with their products and reaches the mailbox.</summary>
    <Fact>
    Public Sub Correo_de_servicios_planificados_llega_al_cliente()
        ' The mailbox length before sending is recorded, so only messages added afterwards are
        ' read.
        Dim lInicio As Long = New FileInfo(CorreoTests.BUZON).Length
        Dim sMensaje As String = ""
        Using c As New Contestador
            c.Paso = Sub(frm)
                         If TypeOf frm Is frmEnvios AndAlso frm.Tag Is Nothing Then
                             frm.Tag = "hecho"
                             Dim env As frmEnvios = frm
                             ' Client 9941 is picked by its exact name; the message text is then
                             ' captured before sending.
                             env.cbCli.SelectedIndex = env.cbCli.FindStringExact("Cliente Test 9941")
                             sMensaje = env.txt_Mensaje.Text
                             env.btn_Enviar.PerformClick()
                             env.Close()
                         End If
                     End Sub
            frmPlan_MDI.btn_email.PerformClick()
            Assert.Contains("Correo enviado.", c.Textos)
        End Using
        ' The two addresses stored with ";" are expected in the To header joined by ", ".
        Dim sBuzon As String = CorreoTests.Nuevos_Mensajes(lInicio, "To: cliente9941@correo.example, copia9941@correo.example")
        Assert.Contains("Subject: Servicios planificados", sBuzon)
        Dim sCuerpo As String = Cuerpo(sBuzon, "Servicios planificados")
        ' The delivered body must equal what the form showed in txt_Mensaje.
        Assert.Equal(sMensaje, sCuerpo)
        Assert.StartsWith("Buenos días:" & vbCrLf & "Estos son los servicios planificados para su medio:", sCuerpo)
        ' The match line is indented by one tab and its products by two, in the order crónica and
        ' then photos.
        Assert.Contains(vbTab & "Local B - Visitante B" & vbCrLf & vbTab & vbTab & "Crónica del partido T4" & vbCrLf & vbTab & vbTab & "Fotos T4", sCuerpo)
        ' Match 2 is served only to client 9942, so it is not in client 9941's mail.
        Assert.DoesNotContain("Otro Local", sCuerpo)
        Assert.EndsWith("Un saludo," & vbCrLf & "La agencia", sCuerpo)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The board is kept in a shared variable; it is disposed and set to Nothing before the
        ' rows are removed.
        frmPlan_MDI.Dispose()
        frmPlan_MDI = Nothing
        Borrar()
    End Sub

End Class
