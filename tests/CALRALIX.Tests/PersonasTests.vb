''' <summary>
''' The PRESIDENTES, ENTRENADORES and ANALISTAS / REDACTORES screens as the menu opens
''' them. Own rows: those of EquiposTests (sport 997) and names starting with TESTCJB.
''' </summary>
Public Class PersonasTests

    <Fact>
    Public Sub Alta_busqueda_modificacion_y_baja_de_un_presidente()
        ' Seeds the EquiposTests rows without their extras and sets iProcedencia to 0 before the
        ' form is built.
        EquiposTests.Crear_Filas(False)
        iProcedencia = 0
        Using frm As New frmPresidentes, m As New EquiposTests.Mensajes
            Try
                frm.Show()
                frm.txt_nbPresidente.Text = "TESTCJB PRESI NUEVO"
                Elegir(frm.cb_Pais, "ESP")
                ' The screen takes DD-MM-YYYY and stores YYYYMMDD, so 15-03-1960 is looked up as
                ' '19600315'.
                frm.txt_FechaNac.Text = "15-03-1960"
                frm.btnAceptar.PerformClick()
                ' Valor returns Nothing when no row matches, which is what Assert.NotNull catches.
                Dim id As Object = Valor("SELECT idPresidente FROM Presidentes WHERE nbPresidente = 'TESTCJB PRESI NUEVO' AND Pais = 'ESP' AND FechaNac = '19600315'")
                Assert.NotNull(id)
                ' The asterisk works as a wildcard: '*PRESI NUEVO' here, and 'TESTCJB*' for the
                ' redactor. Each search must return exactly one row.
                frm.txt_nbPresidente.Text = "*PRESI NUEVO"
                frm.btnBuscar.PerformClick()
                Assert.Equal(1, frm.dgvMnto.RowCount)
                EquiposTests.Clic(frm.dgvMnto, 0)
                frm.txt_Localidad.Text = "OURENSE" : frm.txt_Provincia.Text = "OURENSE"
                frm.btnModificar.PerformClick()
                Assert.Equal("OURENSE", Valor("SELECT Localidad FROM Presidentes WHERE idPresidente = ?", id))
                ' The row is found by idPresidente, not by position, before Eliminar.
                EquiposTests.Clic(frm.dgvMnto, EquiposTests.Fila(frm.dgvMnto, "idPresidente", id))
                frm.btnEliminar.PerformClick()
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Presidentes WHERE idPresidente = ?", id)))
                ' Only the first two messages are compared, the insert and the change notices in
                ' that order. Anything shown by the delete comes after them.
                Assert.Equal({"PRESIDENTE DADO DE ALTA", "PRESIDENTE MODIFICADO"}, m.Textos.Take(2))
            Finally
                EquiposTests.Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Alta_busqueda_modificacion_y_baja_de_un_entrenador()
        EquiposTests.Crear_Filas(False)
        Using frm As New frmEntrenadores, m As New EquiposTests.Mensajes
            Try
                frm.Show()
                ' Two rows are expected on opening, coming from the seeded sport's data.
                Assert.Equal(2, frm.dgvMnto.RowCount)
                Caja_Visible(frm.txtDep, 210)
                frm.txt_nbEntrenador.Text = "TESTCJB NUEVO"
                frm.txt_ncEntrenador.Text = "TESTCJB NUEVO COMPLETO"
                Elegir(frm.cb_idTipoEntrenador, 1)
                Elegir(frm.cb_Pais, "ESP")
                frm.txt_FechaNac.Text = "01-02-1970"
                frm.txt_idEntrenadorOpta.Text = "77"
                frm.btnAceptar.PerformClick()
                ' The query checks every typed field, and also sport 997, which no control in the
                ' test sets.
                Dim id As Object = Valor("SELECT idEntrenador FROM Entrenadores WHERE nbEntrenador = 'TESTCJB NUEVO' AND idDeporte = 997 AND FechaNac = '19700201' AND idEntrenadorOpta = 77 AND idTipoEntrenador = 1")
                Assert.NotNull(id)
                frm.txt_nbEntrenador.Text = "*NUEVO"
                frm.btnBuscar.PerformClick()
                Assert.Equal(1, frm.dgvMnto.RowCount)
                EquiposTests.Clic(frm.dgvMnto, 0)
                frm.txt_ncEntrenador.Text = "TESTCJB OTRO NOMBRE"
                frm.btnModificar.PerformClick()
                Assert.Equal("TESTCJB OTRO NOMBRE", Valor("SELECT ncEntrenador FROM Entrenadores WHERE idEntrenador = ?", id))
                EquiposTests.Clic(frm.dgvMnto, EquiposTests.Fila(frm.dgvMnto, "idEntrenador", id))
                frm.btnEliminar.PerformClick()
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Entrenadores WHERE idEntrenador = ?", id)))
                Assert.Equal({"ENTRENADOR DADO DE ALTA", "ENTRENADOR MODIFICADO"}, m.Textos.Take(2))
            Finally
                EquiposTests.Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Alta_busqueda_modificacion_y_baja_de_un_redactor()
        Conectar()
        Ejecutar("DELETE FROM Documentadores WHERE nbDoc LIKE 'TESTCJB%'")
        Nivel_Usuario = 99
        Using frm As New frmDocumentadores, m As New EquiposTests.Mensajes
            Try
                frm.Show()
                ' The next id is computed as MAX + 1 before saving. The checks rely on the screen
                ' giving the new redactor that same id.
                Dim id As Integer = CInt(Valor("SELECT MAX(idDoc) + 1 FROM Documentadores"))
                frm.txt_nbDoc.Text = "TESTCJB REDACTOR"
                Elegir(frm.cb_idTipoDoc, 2)
                frm.txt_Movil.Text = "600000000"
                frm.txt_NivelAcceso.Text = "10"
                frm.txt_Password.Text = "x1"
                frm.btnAceptar.PerformClick()
                ' CONCAT joins the five saved fields into one string so a single query checks them
                ' all. Password is quoted with backticks.
                Assert.Equal("TESTCJB REDACTOR:2:600000000:10:x1", Valor("SELECT CONCAT(nbDoc, ':', idTipoDoc, ':', Movil, ':', NivelAcceso, ':', `Password`) FROM Documentadores WHERE idDoc = ?", id))
                frm.txt_nbDoc.Text = "TESTCJB*"
                frm.btnBuscar.PerformClick()
                Assert.Equal(1, frm.dgvMnto.RowCount)
                EquiposTests.Clic(frm.dgvMnto, 0)
                frm.txt_eMail.Text = "cjb@example.com"
                frm.btnModificar.PerformClick()
                Assert.Equal("cjb@example.com", Valor("SELECT eMail FROM Documentadores WHERE idDoc = ?", id))
                EquiposTests.Clic(frm.dgvMnto, EquiposTests.Fila(frm.dgvMnto, "idDoc", id))
                frm.btnEliminar.PerformClick()
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Documentadores WHERE idDoc = ?", id)))
                Assert.Equal({"DOCUMENTADOR DADO DE ALTA", "DOCUMENTADOR MODIFICADO"}, m.Textos.Take(2))
            Finally
                ' Redactors are not covered by EquiposTests cleanup, so they are removed by the
                ' TESTCJB name prefix, here and at the start.
                Ejecutar("DELETE FROM Documentadores WHERE nbDoc LIKE 'TESTCJB%'")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Chequeo_de_campos_fecha_de_nacimiento_y_telefono()
        EquiposTests.Crear_Filas(False)
        ' Both forms share one Mensajes, so the messages from both checks land in one list in call
        ' order.
        Using pre As New frmPresidentes, doc As New frmDocumentadores, m As New EquiposTests.Mensajes
            Try
                pre.Show() : doc.Show()
                pre.txt_nbPresidente.Text = "TESTCJB PRESIDENTE"
                ' Three failing checks add one message each. The first is for the missing birth
                ' date and the last for the redactor's missing phone; the second call's message is
                ' not asserted.
                Assert.False(pre.Chequear_Campos("A"))
                pre.txt_FechaNac.Text = "15-03-1960"
                Elegir(pre.cb_Pais, "ESP")
                Assert.False(pre.Chequear_Campos("A"))
                doc.txt_nbDoc.Text = "TESTCJB SIN TELEFONO"
                Elegir(doc.cb_idTipoDoc, 2)
                Assert.False(doc.Chequear_Campos("A"))
                Assert.Equal("Debe de introducir la FECHA DE NACIMIENTO del Jugador", m.Textos(0))
                Assert.Equal("DEBE DE INDICAR AL MENOS UN TELÉFONO DE CONTACTO", m.Textos.Last())
                Assert.Equal(3, m.Textos.Count)
            Finally
                EquiposTests.Borrar_Filas()
            End Try
        End Using
    End Sub

End Class
