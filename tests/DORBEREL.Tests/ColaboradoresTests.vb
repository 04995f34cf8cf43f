''' <summary>
''' frmColaboradores: the list shows the active collaborators; BUSCAR filters by any field; ACEPTAR registers one
''' (quotes and backslashes escaped for the literal SQL), MODIFICAR rewrites the clicked one and
''' keeps its previous row in Historico_Cambios, ELIMINAR (answered Yes) retires it (Historico = 1)
''' and takes it off the list; CALCULAR gives IBAN and BIC from the account; the Maxi button widens and
''' narrows the list. Own rows: collaborators named 'TestDor…' (99051, 99052 inserted).
''' </summary>
Public Class ColaboradoresTests
    Implements IDisposable

    Private frm As frmColaboradores

    Public Sub New()
        Abrir_Base()
        ' Level 99 is needed for ELIMINAR, as Eliminar_solo_nivel_99_y_con_una_fila_elegida shows
        ' by dropping to 88.
        Nivel_Usuario = 99
        Borrar_Filas()
        ' Fijo is stored as 200.75 and 200.5, so the tests can check decimal handling both on
        ' display and in searches.
        Ejecutar("INSERT INTO Agencia_Colaboradores (idColaborador, Nombre, Apellido1, Apellido2, Tipo, Movil, Localidad, Fijo) VALUES (99051, 'TestDorUno', 'Prueba', 'Test', 1, '600000001', 'Teruel', 200.75), (99052, 'TestDorDos', 'Prueba', 'Test', 2, '600000002', 'Huesca', 200.5)")
    End Sub

    <Fact>
    Public Sub Aceptar_da_de_alta_el_colaborador()
        Abrir_Formulario()
        frm.txt_Nombre.Text = "TestDorAlta"
        ' The apostrophe here and the backslash in Observaciones check that the literal SQL
        ' escapes them; the row must come back unchanged.
        frm.txt_Apellido1.Text = "O'Núñez"
        frm.cb_Tipo.SelectedIndex = 0
        frm.txt_Movil.Text = "600000003"
        frm.txt_Localidad.Text = "Alcañiz"
        frm.txt_Observaciones.Text = "c:\cronicas"
        frm.txt_Fijo.Text = "150,5"   ' typed the Spanish way
        Using c As New Contestador
            frm.btnAceptar.PerformClick()
            Assert.Equal({"COLABORADOR DADO DE ALTA"}, c.Textos)
        End Using

        Dim fila As DataRow = Leer("SELECT * FROM Agencia_Colaboradores WHERE Nombre = 'TestDorAlta'").Rows(0)
        Assert.Equal("O'Núñez", fila("Apellido1"))
        Assert.Equal("Alcañiz", fila("Localidad"))
        Assert.Equal("c:\cronicas", fila("Observaciones"))
        Assert.Equal(1, CInt(fila("Tipo")))
        Assert.Equal(150.5D, CDec(fila("Fijo")))
        Assert.Equal(0, CInt(fila("Historico")))
        Assert.StartsWith("20300101-", CStr(fila("usrAlta")))
        ' The new row is listed straight away, so ACEPTAR refreshes the grid.
        Assert.True(Fila_Lista(CInt(fila("idColaborador"))) >= 0)
    End Sub

    <Fact>
    Public Sub Modificar_graba_el_cambio_y_guarda_la_fila_anterior()
        Abrir_Formulario()
        ' Clicking the row loads its fields into the text boxes, which MODIFICAR then writes back.
        Clic_Celda(frm.dgvCOL, Fila_Lista(99051))
        Assert.Equal("Teruel", frm.txt_Localidad.Text)
        frm.txt_Localidad.Text = "Calamocha"
        Using c As New Contestador
            frm.btnModificar.PerformClick()
            Assert.Equal({"COLABORADOR MODIFICADO"}, c.Textos)
        End Using

        Assert.Equal("Calamocha", Leer("SELECT Localidad FROM Agencia_Colaboradores WHERE idColaborador = 99051").Rows(0)(0))
        Assert.Equal(200.75D, CDec(Leer("SELECT Fijo FROM Agencia_Colaboradores WHERE idColaborador = 99051").Rows(0)(0)))   ' shown as "200,75", kept
        ' Datos holds the previous row as field=value pairs between | signs; exactly one row means
        ' one change was logged.
        Dim historia As DataTable = Leer("SELECT Datos FROM Historico_Cambios WHERE Tabla = 'Agencia_Colaboradores' AND Clave = 'idColaborador=99051'")
        Assert.Equal(1, historia.Rows.Count)
        Assert.Contains("|Localidad=Teruel|", CStr(historia.Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Eliminar_retira_el_colaborador()
        Abrir_Formulario()
        Clic_Celda(frm.dgvCOL, Fila_Lista(99052))
        Using c As New Contestador With {.Respuesta = DialogResult.Yes}
            frm.btnEliminar.PerformClick()
            ' Only the count is checked: the confirmation is answered Yes, and its text is not
            ' asserted.
            Assert.Single(c.Textos)
        End Using

        Assert.Equal(1, CInt(Leer("SELECT Historico FROM Agencia_Colaboradores WHERE idColaborador = 99052").Rows(0)(0)))
        ' Fila_Lista skips hidden rows, so a retired collaborator that stays in the grid but
        ' hidden still gives -1.
        Assert.Equal(-1, Fila_Lista(99052))
        Assert.True(Fila_Lista(99051) >= 0)
    End Sub

    <Fact>
    Public Sub Eliminar_solo_nivel_99_y_con_una_fila_elegida()
        ' With level 88, Eliminar stays disabled even when a row is selected.
        Nivel_Usuario = 88
        Abrir_Formulario()
        Clic_Celda(frm.dgvCOL, Fila_Lista(99052))
        Assert.False(frm.btnEliminar.Enabled)

        Nivel_Usuario = 99
        ' The row is clicked again at level 99 so the button state is worked out again.
        Clic_Celda(frm.dgvCOL, Fila_Lista(99052))
        ' A column header click (Mono's grid does not raise it for a header, so the handler is called as .NET does)
        GetType(frmColaboradores).GetMethod("dgvCOL_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {frm.dgvCOL, New DataGridViewCellEventArgs(0, -1)})
        Using c As New Contestador With {.Respuesta = DialogResult.Yes}
            frm.btnEliminar.PerformClick()
            Assert.Equal({"DEBES DE ELEGIR UN COLABORADOR"}, c.Textos)
        End Using
        ' Neither row was retired, so the header click cleared the selection.
        Assert.Equal(0, CInt(Leer("SELECT COUNT(*) FROM Agencia_Colaboradores WHERE idColaborador IN(99051, 99052) AND Historico = 1").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Aceptar_rechaza_un_codigo_postal_que_no_es_de_la_provincia()
        ' Province 98 is an own row; a postal code is checked against the province chosen in
        ' cb_Provincia.
        Ejecutar("INSERT INTO Provincias (idProvincia, Provincia, Pais) VALUES (98, 'TestDorProvincia', 'ESP')")
        Abrir_Formulario()
        frm.txt_Nombre.Text = "TestDorAlta"
        frm.txt_Apellido1.Text = "Prueba"
        frm.cb_Tipo.SelectedIndex = 0
        frm.txt_Movil.Text = "600000003"
        frm.txt_Localidad.Text = "Alcañiz"
        frm.cb_Provincia.SelectedIndex = frm.cb_Provincia.FindStringExact("TestDorProvincia")
        frm.txt_CP.Text = "A8001"
        Using c As New Contestador
            frm.btnAceptar.PerformClick()
            Assert.Equal({"EL CÓDIGO POSTAL NO ES DE LA PROVINCIA ELEGIDA"}, c.Textos)
        End Using
        ' The rejection happens before any insert.
        Assert.Equal(0, Leer("SELECT * FROM Agencia_Colaboradores WHERE Nombre = 'TestDorAlta'").Rows.Count)
    End Sub

    <Fact>
    Public Sub Buscar_por_cualquier_campo()
        Abrir_Formulario()
        ' The leading * lets "*esca" match Huesca; 99051 matches none of the three values, so only
        ' 99052 is listed. "200,5" matches the stored 200.5.
        frm.txt_Localidad.Text = "*esca"
        frm.txt_Movil.Text = "600000002"
        frm.txt_Fijo.Text = "200,5"
        frm.btnBuscar.PerformClick()
        Assert.Equal(1, frm.dgvCOL.RowCount)
        Assert.Equal(99052, CInt(frm.dgvCOL("idColaborador", 0).Value))
    End Sub

    ''' <summary>Typing a name brings its row into view (40 rows above it).</summary>
    <Fact>
    Public Sub Buscar_mientras_se_escribe_lleva_la_lista_a_la_fila()
        ' Forty fillers with Apellido1 'AAA' and one last row with 'ZZZ' put 99093 below them and
        ' out of view when the form opens.
        For i As Integer = 99053 To 99092
            Ejecutar("INSERT INTO Agencia_Colaboradores (idColaborador, Nombre, Apellido1, Tipo) VALUES (?, 'TestDorRelleno', 'AAA', 1)", i)
        Next
        Ejecutar("INSERT INTO Agencia_Colaboradores (idColaborador, Nombre, Apellido1, Tipo) VALUES (99093, 'TestDorUltimo', 'ZZZ', 1)")
        Abrir_Formulario()
        Dim iFila As Integer = Fila_Lista(99093)
        ' Se_Ve compares the row's display rectangle with the grid's client area, and it is
        ' evaluated again on each call.
        Dim Se_Ve = Function() frm.dgvCOL.ClientRectangle.Contains(frm.dgvCOL.GetRowDisplayRectangle(iFila, False))
        Assert.False(Se_Ve())
        ' Setting Text raises TextChanged, which scrolls the list; the first three letters of the
        ' listed name are enough.
        frm.txtBuscar.Text = Left(CStr(frm.dgvCOL("nbColaborador", iFila).Value), 3)
        Assert.True(Se_Ve())
    End Sub

    <Fact>
    Public Sub Calcular_IBAN_y_BIC_de_la_cuenta()
        Rellenar_Codigos_BIC()
        Abrir_Formulario()
        ' The bank (4 digits), branch (4), control (2) and account (10) together make the 20-digit
        ' account number.
        frm.txt_CCC_BAN.Text = "2100" : frm.txt_CCC_OFI.Text = "0418" : frm.txt_CCC_DC.Text = "45" : frm.txt_CCC_CTA.Text = "0200051332"
        frm.btnCalcularIBAN.PerformClick()
        ' Worked through: ES, then the ISO 13616 mod-97 check digits 91, then
        ' 21000418450200051332. The paper form adds "IBAN " and splits the result into groups of
        ' four.
        Assert.Equal("ES9121000418450200051332", frm.txt_IBAN.Text)
        Assert.Equal("IBAN ES91 2100 0418 4502 0005 1332", frm.txt_IBAN_papel.Text)
        Assert.Equal("CAIXESBBXXX", frm.txt_BIC.Text)
    End Sub

    <Fact>
    Public Sub Maxi_agranda_y_encoge_la_lista()
        Abrir_Formulario()
        Dim iAncho As Integer = frm.GroupBoxDGV.Width
        frm.btnMaxi.PerformClick()
        ' Once maximised, the group box fills the form with the same margin on each side, and the
        ' grid fills the group box the same way.
        Assert.Equal(frm.Width - 2 * frm.GroupBoxDGV.Left, frm.GroupBoxDGV.Width)
        Assert.Equal(frm.GroupBoxDGV.Width - 2 * frm.dgvCOL.Left, frm.dgvCOL.Width)
        frm.btnMaxi.PerformClick()
        ' The second click restores the normal width, which ends 10 pixels short of GroupBoxNOM.
        Assert.Equal(frm.GroupBoxNOM.Left - frm.GroupBoxDGV.Left - 10, frm.GroupBoxDGV.Width)
    End Sub

    Private Sub Abrir_Formulario()
        ' A new form per test loads the rows and the user level set beforehand.
        frm = New frmColaboradores()
        frm.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Row of the collaborator in the list, -1 when it is not listed.</summary>
    Private Function Fila_Lista(idColaborador As Integer) As Integer
        For i As Integer = 0 To frm.dgvCOL.RowCount - 1
            If frm.dgvCOL.Rows(i).Visible AndAlso CInt(frm.dgvCOL("idColaborador", i).Value) = idColaborador Then Return i
        Next
        Return -1
    End Function

    Private Shared Sub Borrar_Filas()
        ' Historico_Cambios rows come from MODIFICAR on the two seeded collaborators.
        Ejecutar("DELETE FROM Historico_Cambios WHERE Clave IN('idColaborador=99051', 'idColaborador=99052')")
        ' The range covers the 40 fillers and 99093; rows added with ACEPTAR get their own id, so
        ' they are matched by name.
        Ejecutar("DELETE FROM Agencia_Colaboradores WHERE idColaborador BETWEEN 99051 AND 99093 OR Nombre = 'TestDorAlta'")
        Ejecutar("DELETE FROM Provincias WHERE idProvincia = 98")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' frm is Nothing when a test fails before Abrir_Formulario.
        If frm IsNot Nothing Then frm.Dispose()
        Borrar_Filas()
    End Sub

End Class
