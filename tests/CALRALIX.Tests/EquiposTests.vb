Imports System.Reflection

''' <summary>
''' The EQUIPOS window (frmEquipos with _MNTO, _EQUIPACION, _COMPE and the coaches dialog
''' _ENTRE) as the menu opens it. Own rows: sport 997 (Conceptos 4, range 997000-997999 in Rangos),
''' stadium/president/coaches 997001.., competition 997001, coach roles 97/98 (Conceptos 25).
''' </summary>
Public Class EquiposTests

    ''' <summary>
    ''' The test sport's code. It is copied into CodigoDeporte by Crear_Filas and passed to the
    ''' range allocator.
    ''' </summary>
    Friend Const DEP As Integer = 997

    ''' <summary>Answers every message box with Yes/OK and keeps its text.</summary>
    Friend Class Mensajes
        Implements IDisposable
        ''' <summary>
        ''' Collects the text of each box answered, in the order shown, so tests can compare the
        ''' whole sequence.
        ''' </summary>
        Public ReadOnly Textos As New List(Of String)
        ''' <summary>
        ''' This is a Windows Forms timer, so Tick runs on the UI thread. It still fires while a
        ''' modal MessageBox.Show is waiting inside its own message loop, and that is what lets it
        ''' answer a box the code under test is blocked on.
        ''' </summary>
        Private ReadOnly reloj As New Timer With {.Interval = 100}
        Public Sub New()
            AddHandler reloj.Tick,
                Sub()
                    ' ToList takes a snapshot of the open forms, because answering a box closes it
                    ' and changes OpenForms during the loop.
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        ' The box is recognised by its form type name "MessageBoxForm", and only
                        ' while it is visible.
                        If f.Visible AndAlso f.GetType().Name = "MessageBoxForm" Then
                            ' The text is read from the box's private field msgbox_text by
                            ' reflection, since the form has no public property for it.
                            Textos.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                            ' A box with a Yes button gets Yes, and any other box gets OK. Setting
                            ' DialogResult closes the modal box.
                            f.DialogResult = If(f.Controls.OfType(Of Button).Any(Function(b) b.DialogResult = DialogResult.Yes), DialogResult.Yes, DialogResult.OK)
                        End If
                    Next
                End Sub
            reloj.Start()
        End Sub
        ''' <summary>
        ''' Stopping the timer when the Using block ends means later tests are not answered by a
        ''' leftover handler.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            reloj.Stop() : reloj.Dispose()
        End Sub
    End Class

    ''' <summary>A mouse click on a grid cell: raises CellClick (or CellContentClick) as the grid does.</summary>
    Friend Shared Sub Clic(ByVal dgv As DataGridView, ByVal fila As Integer, Optional ByVal col As Integer = 0, Optional ByVal sEvento As String = "OnCellClick")
        ' Calls the grid's protected OnCellClick, or the method named in sEvento, by reflection.
        ' The event is then raised with the given column and row exactly as a mouse click would
        ' raise it, without needing a visible screen.
        GetType(DataGridView).GetMethod(sEvento, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dgv, {New DataGridViewCellEventArgs(col, fila)})
    End Sub

    ''' <summary>
    ''' Returns the first row index whose cell in sCol has the same text as id. Both sides are
    ''' compared as strings, so an Integer id matches cell values of any type. When no row matches,
    ''' Assert.Fail throws and the test stops.
    ''' </summary>
    Friend Shared Function Fila(ByVal dgv As DataGridView, ByVal sCol As String, ByVal id As Object) As Integer
        For i As Integer = 0 To dgv.RowCount - 1
            If CStr(dgv(sCol, i).Value) = CStr(id) Then Return i
        Next
        Assert.Fail(dgv.Name & " has no row " & CStr(id))
        Return -1
    End Function

    Friend Shared Sub Borrar_Filas()
        ' Every own row is found by sport 997, by the id range 997000-997999, by competition
        ' 997001, by concept keys or by the TESTCJB name prefix. Rows from other data are not
        ' touched.
        For Each s As String In {"DELETE FROM Equipos WHERE idDeporte = 997", "DELETE FROM Rangos WHERE idDeporte = 997",
                                 "DELETE FROM Conceptos WHERE (idTipo = 4 AND idConcepto = 997) OR (idTipo = 25 AND idConcepto IN (97, 98))",
                                 "DELETE FROM Estadios WHERE idDeporte = 997", "DELETE FROM Presidentes WHERE nbPresidente LIKE 'TESTCJB%'",
                                 "DELETE FROM Entrenadores WHERE idDeporte = 997", "DELETE FROM EntrenadoresEquipos WHERE idEquipo BETWEEN 997000 AND 997999",
                                 "DELETE FROM Equipaciones WHERE idEquipo BETWEEN 997000 AND 997999", "DELETE FROM Competiciones WHERE idCompe = 997001",
                                 "DELETE FROM EquiposTemporadas WHERE idCompe = 997001", "DELETE FROM Calendario WHERE idCompe = 997001"}
            Ejecutar(s)
        Next
    End Sub

    ''' <summary>Own sport, range, stadium, president and coaches; a team 997000 when asked.</summary>
    Friend Shared Sub Crear_Filas(Optional ByVal bEquipo As Boolean = True)
        Conectar()
        ' Cleans up first, so leftovers from a run that crashed do not collide with the fixed ids
        ' inserted next.
        Borrar_Filas()
        Ejecutar("INSERT INTO Conceptos (idTipo, idConcepto, nbConcepto, abrConcepto) VALUES (4, 997, 'TESTCJB DEPORTE', 'TCJ'), (25, 97, 'TESTCJB AYUDANTE', ''), (25, 98, 'TESTCJB DELEGADO', '')")
        ' The EQUIPOS range for sport 997 runs from 997000 to 997999, so with no team present the
        ' first new team gets 997000.
        Ejecutar("INSERT INTO Rangos (Tabla, idDeporte, Desde, Hasta) VALUES ('EQUIPOS', 997, 997000, 997999)")
        Ejecutar("INSERT INTO Estadios (idEstadio, nbEstadio, idDeporte, Pais, Localidad, Provincia) VALUES (997001, 'TESTCJB ESTADIO', 997, 'ESP', 'VIGO', 'PONTEVEDRA')")
        Ejecutar("INSERT INTO Presidentes (idPresidente, nbPresidente, Pais) VALUES (997001, 'TESTCJB PRESIDENTE', 'ESP')")
        ' Coach 997001 is the head coach of the team. Coach 997002 has type 98, the delegate role
        ' added above, and is the one the delegate test assigns.
        Ejecutar("INSERT INTO Entrenadores (idEntrenador, nbEntrenador, idDeporte, idTipoEntrenador) VALUES (997001, 'TESTCJB MISTER', 997, 1), (997002, 'TESTCJB DELEGADO UNO', 997, 98)")
        ' Crear_Filas(False) leaves the range empty so that the add test can check which id the
        ' allocator hands out.
        If bEquipo Then
            Ejecutar("INSERT INTO Equipos (idEquipo, nbEquipo, abrEquipo, idDeporte, Division, idTipoEquipo, Pais, Localidad, Provincia, idEstadio, idPresidente, idEntrenador) " &
                                    "VALUES (997000, 'TESTCJB EQUIPO', 'TCE', 997, 1, 1, 'ESP', 'VIGO', 'PONTEVEDRA', 997001, 997001, 997001)")
        End If
        ' Sets the session globals the screens read: current sport, user level 99, today's date,
        ' user 930 and machine "TEST". The usrModif pattern '20300101-%-930-TEST' checked in the
        ' search test is built from them.
        CodigoDeporte = DEP : NombreDeporte = "TESTCJB DEPORTE" : Nivel_Usuario = 99
        sFechaHoy = "20300101" : Nid_Usuario = 930 : Maquina = "TEST"
    End Sub

    Private Shared Function Abrir_Equipos() As frmEquipos
        frmEqu_MDI = New frmEquipos
        frmEqu_MDI.Show()
        Return frmEqu_MDI
    End Function

    <Fact>
    Public Sub Alta_de_un_equipo_toma_el_primer_id_de_su_rango()
        ' No team is created, so the new one should get 997000, the first id of the range.
        Crear_Filas(False)
        Using mdi = Abrir_Equipos(), m As New Mensajes
            Try
                Dim frm As frmEquipos_MNTO = frmEqu_MNTO
                frm.txt_nbEquipo.Text = "TESTCJB NUEVO"
                frm.txt_abrEquipo.Text = "TCN"
                Elegir(frm.cb_Division, 1)
                Elegir(frm.cb_Pais, "ESP")
                Elegir(frm.cb_idEstadio, 997001)
                Elegir(frm.cb_idPresidente, 997001)
                Elegir(frm.cb_idEntrenador, 997001)
                frm.btnAceptar.PerformClick()
                Assert.Equal({"EQUIPO DADO DE ALTA"}, m.Textos)
                ' Locality and province were never typed, yet the assertion expects VIGO and
                ' PONTEVEDRA, the values of stadium 997001.
                Assert.Equal("TESTCJB NUEVO:VIGO:PONTEVEDRA:997001:997001", Valor("SELECT CONCAT(nbEquipo, ':', Localidad, ':', Provincia, ':', idEstadio, ':', idPresidente) FROM Equipos WHERE idEquipo = 997000 AND idDeporte = 997 AND abrEquipo = 'TCN'"))
                Assert.Equal("1", frm.txtTotal.Text)
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Busca_modifica_y_elimina_el_equipo_del_grid()
        Crear_Filas()
        Using mdi = Abrir_Equipos(), m As New Mensajes
            Try
                ' Caja_Visible is applied to the window's txtDep with 160 before searching.
                Caja_Visible(mdi.txtDep, 160)
                Dim frm As frmEquipos_MNTO = frmEqu_MNTO
                ' Search by a name pattern.
                frm.txt_nbEquipo.Text = "TESTCJB*"
                ' The trailing asterisk is the pattern typed. It should match only the single team
                ' whose name starts with TESTCJB.
                frm.btnBuscar.PerformClick()
                Assert.Equal(1, frm.dgvEqu.RowCount)
                ' The grid row also carries the president's name, looked up from idPresidente
                ' 997001.
                Assert.Equal("TESTCJB PRESIDENTE", frm.dgvEqu("nbPresidente", 0).Value)
                ' Pick it, change the name, save.
                Clic(frm.dgvEqu, 0)
                Assert.Equal("997000", frm.txt_idEquipo.Text)
                frm.txt_nbEquipo.Text = "TESTCJB CAMBIADO"
                frm.btnModificar.PerformClick()
                ' The row is only found if usrModif was stamped with today's date, user 930 and
                ' machine TEST from Crear_Filas.
                Assert.Equal("TESTCJB CAMBIADO", Valor("SELECT nbEquipo FROM Equipos WHERE idEquipo = 997000 AND usrModif LIKE '20300101-%-930-TEST'"))
                ' Pick it again and delete it.
                Clic(frm.dgvEqu, Fila(frm.dgvEqu, "idEquipo", 997000))
                ' The confirmation box this raises is answered Yes by Mensajes, so the delete goes
                ' ahead.
                frm.btnEliminar.PerformClick()
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Equipos WHERE idEquipo = 997000")))
                ' Three boxes, in order: modified, the delete confirmation, and deleted.
                Assert.Equal({"EQUIPO MODIFICADO", "SE VA A ELIMINAR EL EQUIPO DE LA BASE DE DATOS" & vbCr & vbCr & "¿ESTÁS SEGUROS ?", "EQUIPO DADO DE BAJA"}, m.Textos)
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Alta_y_baja_del_delegado_desde_la_fila_pulsada()
        Crear_Filas()
        Using mdi = Abrir_Equipos(), m As New Mensajes
            Try
                Dim frm As frmEquipos_MNTO = frmEqu_MNTO
                Clic(frm.dgvEqu, 0)
                ' Index of the delegate role (concept 98) in the roles grid. Clicking that row
                ' later opens the coaches dialog.
                Dim iRol As Integer = Fila(frm.dgvEnt, "idConcepto", 98)
                ' The dialog is modal: it is filled in from the timer while it is open.
                Dim reloj As New Timer With {.Interval = 150}
                Dim paso As Integer = 0, sRol As String = ""
                AddHandler reloj.Tick,
                    Sub()
                        Dim dlg As frmEquipos_ENTRE = Application.OpenForms.OfType(Of frmEquipos_ENTRE).FirstOrDefault()
                        ' Ticks are skipped while a message box is open. Mensajes, on a shorter
                        ' 100 ms interval, answers the box first, and only then does the next step
                        ' run.
                        If dlg Is Nothing OrElse Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name = "MessageBoxForm") Then Exit Sub
                        ' paso moves forward one step per useful tick: 1 registers the delegate, 2
                        ' gives him a leaving date, 3 closes the dialog.
                        paso += 1
                        Select Case paso
                            Case 1
                                ' Captures the dialog's title label to check afterwards that it
                                ' names the role clicked.
                                sRol = dlg.Label1.Text
                                Elegir(dlg.cb_idEntrenador, 997002)
                                ' Dates are typed day-month-year; "01-07-2030" is stored as
                                ' 20300701.
                                dlg.txt_FechaAlta.Text = "01-07-2030"
                                dlg.btnAceptar.PerformClick()
                            Case 2
                                ' iRowENT is passed as the row to click in the dialog's grid.
                                Clic(dlg.dgvEnt, iRowENT)
                                dlg.txt_FechaBaja.Text = "30-06-2031"
                                dlg.btnEliminar.PerformClick()
                            Case 3
                                ' Stopping the timer first prevents another tick from running
                                ' against the dialog while it closes.
                                reloj.Stop() : dlg.Close()
                        End Select
                    End Sub
                ' The timer must be running before the click, because the click opens the modal
                ' dialog and does not return until step 3 closes it.
                reloj.Start()
                Clic(frm.dgvEnt, iRol)
                ' The row for team 997000 holds coach 997002 with state 7, joined 20300701 and
                ' left 20310630, the dates typed in steps 1 and 2.
                Assert.Equal("997002:7:20300701:20310630", Valor("SELECT CONCAT(idEntrenador, ':', idEstado, ':', FechaAlta, ':', FechaBaja) FROM EntrenadoresEquipos WHERE idEquipo = 997000"))
                Assert.Equal("TESTCJB DELEGADO", sRol)
                Assert.Equal("TESTCJB DELEGADO dado de Alta en el Equipo", m.Textos(0))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Equipaciones_del_equipo_se_graban_y_se_vuelven_a_leer()
        Crear_Filas()
        Using mdi = Abrir_Equipos(), m As New Mensajes
            Try
                mdi.menufrmEqu_EQUIPACION.PerformClick()
                Dim frm As frmEquipos_EQUIPACION = frmEqu_EQUIPACION
                Assert.True(frm.Visible)
                Clic(frm.dgvEqu, Fila(frm.dgvEqu, "idEquipo", 997000))
                ' The colour text box and the picture box share the suffix _2_2. The saved row
                ' below has idEquipacion 2 and idPrenda 2.
                Dim txt = frm.Controls.Find("TEXTO_2_2", True).OfType(Of TextBox).Single()
                ' A colour picked in the colour dialog (Lime has a name of its own) gives its hex code.
                Using reloj As New Timer With {.Interval = 200}
                    AddHandler reloj.Tick, Sub()
                                               frm.ColorDialog1.Color = Color.Lime
                                               ' Sets the colour on every tick and then presses the
                                               ' OK button of the open "DialogForm", so the modal
                                               ' colour dialog returns with Lime selected.
                                               Dim ok = Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "DialogForm").SelectMany(Function(f) f.Controls.OfType(Of Button)).FirstOrDefault(Function(b) b.Text = "OK")
                                               If ok IsNot Nothing Then ok.PerformClick()
                                           End Sub
                    reloj.Start()
                    ' Invokes the picture box's protected OnClick by reflection. That opens the
                    ' colour dialog, and the timer above answers it; the Using block disposes the
                    ' timer afterwards.
                    GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.Controls.Find("pic_2_2", True).Single(), {EventArgs.Empty})
                End Using
                Assert.Equal("00ff00", txt.Text)
                frm.btnAceptar.PerformClick()
                ' codColor holds the same colour as a number: 0x00FF00 is 255 × 256 = 65280, next
                ' to the hex text "00ff00".
                Assert.Equal("2:2:65280:00ff00", Valor("SELECT CONCAT(idEquipacion, ':', idPrenda, ':', codColor, ':', codColorHtml) FROM Equipaciones WHERE idEquipo = 997000"))
                ' The team screen's Equipación button shows the saved kit.
                frm.btnCancelar.PerformClick()
                mdi.menuFrmEQU.PerformClick()
                Clic(frmEqu_MNTO.dgvEqu, 0)
                frmEqu_MNTO.btnEquipacion.PerformClick()
                Assert.Equal("00ff00", txt.Text)
                ' Only one box appears in the whole test, the one confirming the save.
                Assert.Equal({"EQUIPACIONES ACTUALIZADAS"}, m.Textos)
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Nombre_y_division_del_equipo_en_la_competicion()
        Crear_Filas()
        Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idEstado, idTipoCompe, idTipoEquipo, Temporada) VALUES (997001, 997, 'TESTCJB LIGA', 0, 1, 1, 2030)")
        Ejecutar("INSERT INTO EquiposTemporadas (idCompe, idEquipo, nbEquipoTem, Division) VALUES (997001, 997000, 'TESTCJB', 1)")
        Using mdi = Abrir_Equipos(), m As New Mensajes
            Try
                mdi.menufrmEqu_COMPE.PerformClick()
                Dim frm As frmEquipos_COMPE = frmEqu_COMPE
                ' The team grid responds to a content click on column 1, so that event is raised
                ' instead of CellClick.
                Clic(frm.dgvEqu, Fila(frm.dgvEqu, "idEquipo", 997000), 1, "OnCellContentClick")
                Assert.Equal(1, frm.dgvCom.RowCount)
                frm.dgvCom.CurrentCell = frm.dgvCom("Division", 0)
                ' Putting the Division cell in edit mode before setting the values mirrors a user
                ' typing in the grid.
                frm.dgvCom.BeginEdit(False)
                frm.dgvCom("Division", 0).Value = "2"
                frm.dgvCom("nbEquipoTem", 0).Value = "TESTCJB 2030"
                ' Not in the calendar: refused.
                frm.Btn_Salvar.PerformClick()
                ' The save is refused while team 997000 has no match in Calendario for competition
                ' 997001.
                Assert.StartsWith("Este equipo no esta incluido en los calendarios", m.Textos(0))
                ' One match with the team at home is enough for the next save to be accepted.
                Ejecutar("INSERT INTO Calendario (idCompe, idCal, idLoc, idVis) VALUES (997001, 1, 997000, 5)")
                frm.Btn_Salvar.PerformClick()
                Assert.Equal("Datos salvados.", m.Textos.Last())
                ' Besides the edited division and name, the saved row holds season 2030 and sport
                ' 997, values the test only gave to competition 997001.
                Assert.Equal("2:TESTCJB 2030:2030:997", Valor("SELECT CONCAT(Division, ':', nbEquipoTem, ':', Temporada, ':', idDeporte) FROM EquiposTemporadas WHERE idCompe = 997001 AND idEquipo = 997000"))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Lo_editado_se_graba_en_el_equipo_cargado_aunque_se_pulse_otro_en_equipaciones()
        Crear_Filas()
        ' A second team in the same competition and calendar, whose kits are opened in between to
        ' check the save is not redirected to it.
        Ejecutar("INSERT INTO Equipos (idEquipo, nbEquipo, abrEquipo, idDeporte, Division, idTipoEquipo, Pais) VALUES (997001, 'TESTCJB OTRO', 'TCO', 997, 1, 1, 'ESP')")
        Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idEstado, idTipoCompe, idTipoEquipo, Temporada) VALUES (997001, 997, 'TESTCJB LIGA', 0, 1, 1, 2030)")
        Ejecutar("INSERT INTO EquiposTemporadas (idCompe, idEquipo, nbEquipoTem, Division) VALUES (997001, 997000, 'TESTCJB', 1), (997001, 997001, 'TESTCJB OTRO', 1)")
        Ejecutar("INSERT INTO Calendario (idCompe, idCal, idLoc, idVis) VALUES (997001, 1, 997000, 997001)")
        Using mdi = Abrir_Equipos(), m As New Mensajes
            Try
                mdi.menufrmEqu_COMPE.PerformClick()
                Dim frm As frmEquipos_COMPE = frmEqu_COMPE
                Clic(frm.dgvEqu, Fila(frm.dgvEqu, "idEquipo", 997000), 1, "OnCellContentClick")
                frm.dgvCom.CurrentCell = frm.dgvCom("Division", 0)
                frm.dgvCom.BeginEdit(False)
                frm.dgvCom("nbEquipoTem", 0).Value = "TESTCJB 2030"
                ' A look at the other team's kits before saving.
                mdi.menufrmEqu_EQUIPACION.PerformClick()
                Clic(frmEqu_EQUIPACION.dgvEqu, Fila(frmEqu_EQUIPACION.dgvEqu, "idEquipo", 997001))
                mdi.menufrmEqu_COMPE.PerformClick()
                ' The edit was made while team 997000 was loaded, and the save must still go to
                ' that team even though 997001 was clicked in the kits screen.
                frm.Btn_Salvar.PerformClick()
                Assert.Equal("Datos salvados.", m.Textos.Last())
                Assert.Equal("TESTCJB 2030", Valor("SELECT nbEquipoTem FROM EquiposTemporadas WHERE idCompe = 997001 AND idEquipo = 997000"))
                ' The other team's name must stay exactly as inserted.
                Assert.Equal("TESTCJB OTRO", Valor("SELECT nbEquipoTem FROM EquiposTemporadas WHERE idCompe = 997001 AND idEquipo = 997001"))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Rangos_sin_rango_o_con_el_rango_lleno_no_graban_el_equipo()
        Crear_Filas()
        Using mdi = Abrir_Equipos(), m As New Mensajes
            Try
                Dim frm As frmEquipos_MNTO = frmEqu_MNTO
                ' The range 997000-997000 is full: the id the allocator gives is -1.
                Ejecutar("UPDATE Rangos SET Hasta = 997000 WHERE idDeporte = 997")
                ' Team 997000 already fills the one-id range, so the allocator returns -1 instead
                ' of an id.
                Assert.Equal(-1, Sacar_Maximo_id_Tabla_con_Rangos("Equipos", "idEquipo", "", "EQUIPOS", DEP))
                ' No range at all: the screen shows the error and writes nothing.
                Ejecutar("DELETE FROM Rangos WHERE idDeporte = 997")
                frm.txt_nbEquipo.Text = "TESTCJB SIN RANGO"
                frm.txt_abrEquipo.Text = "TSR"
                Elegir(frm.cb_Division, 1)
                Elegir(frm.cb_Pais, "ESP")
                Elegir(frm.cb_idEstadio, 997001)
                Elegir(frm.cb_idPresidente, 997001)
                Elegir(frm.cb_idEntrenador, 997001)
                ' The fields pass the check, so only the missing range can stop the save.
                Assert.True(frm.Chequear_Campos("A"))
                frm.Grabar_Equipos("A")
                ' Only team 997000 from Crear_Filas remains; Grabar_Equipos("A") wrote no row.
                Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM Equipos WHERE idDeporte = 997")))
                ' The texts expected are the two range messages followed by the refusal that
                ' mentions id -1.
                Assert.Equal({"NO EXISTEN RANGOS SUFICIENTES EN LA TABLA 'EQUIPOS", "NO EXISTEN RANGOS SUFICIENTES EN LA TABLA 'EQUIPOS'", "ERROR EN RANGOS. NO SE GRABA EL EQUIPO ON ID = -1"}, m.Textos)
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Chequeo_de_campos_nombre_corto_y_nombre_repetido()
        Crear_Filas()
        Using mdi = Abrir_Equipos(), m As New Mensajes
            Try
                Dim frm As frmEquipos_MNTO = frmEqu_MNTO
                frm.txt_nbEquipo.Text = "TESTCJB EQUIPO"
                ' A two-letter short name, refused because it needs three characters.
                frm.txt_abrEquipo.Text = "TC"
                Assert.False(frm.Chequear_Campos("A"))
                frm.txt_abrEquipo.Text = "TCE"
                Elegir(frm.cb_Division, 1)
                Elegir(frm.cb_Pais, "ESP")
                Elegir(frm.cb_idEstadio, 997001)
                Elegir(frm.cb_idPresidente, 997001)
                Elegir(frm.cb_idEntrenador, 997001)
                ' With every field valid, the check now fails only because "TESTCJB EQUIPO"
                ' already exists as team 997000.
                Assert.False(frm.Chequear_Campos("A"))
                ' One box per failed check, in the order the two checks ran.
                Assert.Equal({"Debe de introducir el NOMBRE CORTO del Equipo con 3 caracteres", "YA EXISTE UN EQUIPO CON EL MISMO NOMBRE"}, m.Textos)
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

End Class
