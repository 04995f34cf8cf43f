Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The COMPETICIONES window's other screens: unique competitions (HIS), the mass
''' changes of dates and Opta ids (UTIL) and the classification-type help (AYUDA). Own rows as in
''' CompeticionesTests (sport 992, ids 992xxx).
''' </summary>
Public Class CompeticionesUtilTests

    ''' <summary>
    ''' Converts the scalar returned by Valor to text so assertions can compare strings.
    ''' </summary>
    Private Shared Function Leer(ByVal sql As String) As String
        Return CStr(Valor(sql))
    End Function

    <Fact>
    Public Sub Competicion_unica_con_detalle_no_se_elimina()
        ' Despite its name, reloj is a Mensajes, which answers every message box the screens
        ' raise.
        Using mdi = CompeticionesTests.Abrir_Competiciones(), reloj As New EquiposTests.Mensajes
            Try
                mdi.menuFrmHIS.PerformClick()
                Dim frm As frmCompeticiones_HIS = frmCom_HIS
                frm.txt_nbCompeUnico.Text = "TESTCJA UID"
                Elegir(frm.cb_idTipoEquipo, 1)
                frm.btnAceptar.PerformClick()
                ' The new unique competition is expected under idCompeUnico 992000 for sport 992.
                ' The detail row and the delete below both use that id.
                Assert.Equal("TESTCJA UID:1", Leer("SELECT CONCAT(nbCompe, ':', idTipoEquipo) FROM CompeticionesUID WHERE idCompeUnico = 992000 AND idDeporte = 992"))

                frm.txt_nbCompe.Text = "TESTCJA DETALLE"
                frm.txt_idCompe.Text = "992501"
                frm.txt_Temporada.Text = "2099"
                frm.txt_idUnico.Text = "992000"
                ' Links competition 992501 and season 2099 to unique competition 992000, so the
                ' unique row now has detail.
                frm.btnAceptarCOM.PerformClick()
                Assert.Equal("992000:2099", Leer("SELECT CONCAT(idCompeUnico, ':', Temporada) FROM CompeticionesUID_Detalle WHERE idCompe = 992501"))

                frm.txt_idCompeUnico.Text = "992000"
                frm.btnEliminar.PerformClick()
                ' The count is still 1 after Eliminar, so a unique competition with detail rows
                ' stays in CompeticionesUID.
                Assert.Equal("1", Leer("SELECT COUNT(*) FROM CompeticionesUID WHERE idCompeUnico = 992000"))
            Finally
                CompeticionesTests.Borrar_Filas()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' iProcedencia is set before the form is built, and the tests pass 10 for the date change and
    ''' 11 for the Opta ids. The form is created fresh each time, and First throws when competition
    ''' 992401 is not in the grid.
    ''' </summary>
    Private Shared Function Abrir_Util(ByVal iProc As Short) As DataGridViewRow
        iProcedencia = iProc
        frmCom_UTL = New frmCompeticiones_UTIL
        frmCom_UTL.Show()
        Return frmCom_UTL.dgvCompe.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("idCompe").Value) = 992401)
    End Function

    <Fact>
    Public Sub Cambio_masivo_de_fechas_y_de_ids_Opta()
        Using mdi = CompeticionesTests.Abrir_Competiciones(), reloj As New EquiposTests.Mensajes
            Try
                Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idEstado, FechaInicio, FechaFin, idCompeOpta, idSeasonOpta) VALUES (992401, 992, 'TESTCJA UTIL', 0, '20990101', '20990601', -1, -1)")
                Dim fila = Abrir_Util(10)
                ' The grid takes day-month-year text, and the table stores yyyymmdd: "01-02-2099"
                ' becomes 20990201 and "30-06-2099" becomes 20990630, as the assertion below
                ' checks.
                fila.Cells("FechaInicioDMA").Value = "01-02-2099"
                fila.Cells("FechaFinDMA").Value = "30-06-2099"
                frmCom_UTL.btnActualizar.PerformClick()
                frmCom_UTL.Close()
                Assert.Equal("20990201-20990630", Leer("SELECT CONCAT(FechaInicio, '-', FechaFin) FROM Competiciones WHERE idCompe = 992401"))

                fila = Abrir_Util(11)
                ' Same grid row as before, now with the Opta columns. "2099" and "77" come back as
                ' "2099:77".
                fila.Cells("idSeasonOpta").Value = "2099"
                fila.Cells("idCompeOpta").Value = "77"
                frmCom_UTL.btnActualizar.PerformClick()
                frmCom_UTL.Close()
                Assert.Equal("2099:77", Leer("SELECT CONCAT(idSeasonOpta, ':', idCompeOpta) FROM Competiciones WHERE idCompe = 992401"))
            Finally
                CompeticionesTests.Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Fecha_invalida_en_competicion_sin_fechas_no_se_graba()
        Using mdi = CompeticionesTests.Abrir_Competiciones(), reloj As New EquiposTests.Mensajes
            Try
                ' Unlike the previous test, the row is inserted without FechaInicio or FechaFin.
                Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idEstado, idCompeOpta, idSeasonOpta) VALUES (992401, 992, 'TESTCJA UTIL', 0, -1, -1)")
                Dim fila = Abrir_Util(10)
                ' Its row header (Mono's grid does not raise the click for a header, so the handler is called as .NET does)
                GetType(frmCompeticiones_UTIL).GetMethod("dgvCompe_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmCom_UTL, {frmCom_UTL.dgvCompe, New DataGridViewCellEventArgs(-1, fila.Index)})
                ' Day 45 of month 13 cannot be parsed. The test expects the cell to turn red and
                ' nothing to be saved.
                fila.Cells("FechaInicioDMA").Value = "45-13-2099"
                fila.Cells("FechaFinDMA").Value = "30-06-2099"
                frmCom_UTL.btnActualizar.PerformClick()
                Assert.Equal(Drawing.Color.Red, fila.Cells("FechaInicioDMA").Style.BackColor)
                frmCom_UTL.Close()
                ' Only the separator comes back, so neither date was written to the row.
                Assert.Equal("-", Leer("SELECT CONCAT(FechaInicio, '-', FechaFin) FROM Competiciones WHERE idCompe = 992401"))
            Finally
                CompeticionesTests.Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Ayuda_de_tipos_de_clasificacion_documento_y_texto_del_tipo()
        Using mdi = CompeticionesTests.Abrir_Competiciones(), reloj As New EquiposTests.Mensajes
            ' Keeps the current help text of type 1 so the Finally block can restore it with a
            ' parameterised UPDATE; the "?" placeholder receives sGuardado.
            Dim sGuardado As String = Leer("SELECT descripcion FROM Conceptos WHERE idTipo = 10 AND idConcepto = 1")
            Try
                ' The file paths checked below start with this drive.
                Unidad_Servidor = "c:"
                frmCom_AYU = New frmCompeticiones_AYUDA
                frmCom_AYU.Show()
                ' The whole document, loaded from the Config folder and saved to Documentacion.
                Elegir(frmCom_AYU.cb_idTipoClasificacion, -1)
                Assert.Contains("TIPOS DE CLASIFICACIONES", frmCom_AYU.RichTextBox.Text)
                ' The file is deleted first, so Exists afterwards proves that btnAceptar wrote it.
                IO.File.Delete("c:\Documentacion\Clasificaciones\TiposClasificaciones.rtf")
                frmCom_AYU.btnAceptar.PerformClick()
                Assert.True(IO.File.Exists("c:\Documentacion\Clasificaciones\TiposClasificaciones.rtf"))

                ' The help text of one type, kept in Conceptos.
                Elegir(frmCom_AYU.cb_idTipoClasificacion, 1)
                frmCom_AYU.RichTextBox.Text = "TESTCJA AYUDA"
                frmCom_AYU.btnAceptar.PerformClick()
                frmCom_AYU.Close()
                Assert.Equal("TESTCJA AYUDA", Leer("SELECT descripcion FROM Conceptos WHERE idTipo = 10 AND idConcepto = 1"))
            Finally
                Ejecutar("UPDATE Conceptos SET descripcion = ? WHERE idTipo = 10 AND idConcepto = 1", sGuardado)
                CompeticionesTests.Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Puntos_por_puesto_se_guardan_por_diez_y_no_se_duplican()
        Using mdi = CompeticionesTests.Abrir_Competiciones(), reloj As New EquiposTests.Mensajes
            Try
                ' NJornadas is 3. The test expects the round combo to hold 6 entries and then
                ' picks 99 from it.
                Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idCompeUnico, idEstado, NJornadas) VALUES (992601, 992, 'TESTCJA GP', 992601, 0, 3)")
                Ejecutar("INSERT INTO PuntosTipos (idCompeUnico, idPruebaUnico, nbPruebaPuntos) VALUES (992601, 1, 'Carrera')")
                ' As for the motor sports (frmCompeticiones.Cambiar_Deporte).
                frmCom_PUN.Cambiar_de_Deporte()
                ' Reorganizar_Formularios brings the points screen forward as the menu entry
                ' "menuFrmPuntos" would.
                mdi.Reorganizar_Formularios(frmCom_PUN, "menuFrmPuntos")
                Dim frm As frmCompeticiones_PUNTOS = frmCom_PUN
                CompeticionesTests.Elegir_Fila(frm, frm.dgvCom, "idCompe", 992601)
                Assert.Equal(6, frm.cbJor.Items.Count)
                Elegir(frm.cbJor, 99)
                frm.txt_Puesto.Text = "1"
                frm.txt_Puntos.Text = "25"
                frm.btnAceptar.PerformClick()
                ' Points are stored multiplied by ten: the 25 typed becomes 250 in Puntos, while
                ' the grid below shows 25 again.
                Assert.Equal("250", Leer("SELECT Puntos FROM Puntos WHERE idCompeUnico = 992601 AND Jornada = 99 AND idPruebaUnico = 1 AND Puesto = 1"))
                Assert.Equal(25, CInt(frm.dgvPun.Rows(0).Cells("Puntos").Value))

                Elegir(frm.cbJor, 99)
                frm.txt_Puesto.Text = "1"
                frm.txt_Puntos.Text = "18"
                frm.btnAceptar.PerformClick()
                ' Same round, event and place with 18 points. GROUP_CONCAT over the whole
                ' competition still returns only "250", so the second entry neither adds a row nor
                ' overwrites the first.
                Assert.Equal("250", Leer("SELECT GROUP_CONCAT(Puntos) FROM Puntos WHERE idCompeUnico = 992601"))
            Finally
                CompeticionesTests.Borrar_Filas()
            End Try
        End Using
    End Sub

End Class
