Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The presidents and products screens list their rows in their grids; the numeric sort of
''' the player selection grid; the selection grid's number column. Rows of their own (ids 998xxx).
''' </summary>
Public Class GridsTests

    ''' <summary>
    ''' Returns one column's values as strings, in the grid's current row order.
    ''' </summary>
    Private Shared Function Columna(ByVal dgv As DataGridView, ByVal sCol As String) As List(Of String)
        Return dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(sCol).Value)).ToList()
    End Function

    <Fact>
    Public Sub Presidentes_se_listan_y_se_buscan_en_su_grid()
        Conectar()
        Ejecutar("DELETE FROM Presidentes WHERE idPresidente IN (998901, 998902)")
        Ejecutar("INSERT INTO Presidentes (idPresidente, nbPresidente, Pais, FechaNac) VALUES (998901, 'TESTCAL PRESIDENTE A', 'ESP', '19500101'), (998902, 'TESTCAL PRESIDENTE B', 'ESP', '')")
        Try
            Using frm As New frmPresidentes
                frm.Show()
                Assert.Contains("TESTCAL PRESIDENTE A", Columna(frm.dgvMnto, "nbPresidente"))
                Assert.Contains("TESTCAL PRESIDENTE B", Columna(frm.dgvMnto, "nbPresidente"))

                frm.txt_nbPresidente.Text = "TESTCAL PRESIDENTE A"
                frm.btnBuscar.PerformClick()
                ' Searching by A's full name leaves only 998901 in the grid.
                Assert.Equal({"998901"}, Columna(frm.dgvMnto, "idPresidente").ToArray())
            End Using
        Finally
            Ejecutar("DELETE FROM Presidentes WHERE idPresidente IN (998901, 998902)")
        End Try
    End Sub

    <Fact>
    Public Sub Productos_se_listan_en_su_grid()
        Conectar()
        Ejecutar("DELETE FROM Productos WHERE idProducto IN (99801, 99802)")
        ' Two products of XML types 3 and 4; only the first may appear when type 3 is asked for.
        Ejecutar("INSERT INTO Productos (idProducto, siglasProducto, nbProducto, idTipoXml) VALUES (99801, 'TC1', 'TESTCAL PRODUCTO 1', 3), (99802, 'TC2', 'TESTCAL PRODUCTO 2', 4)")
        Try
            Using frm As New frmServicios_PRO
                frm.Show()
                Assert.Contains("TC1", Columna(frm.dgvMnto, "SiglasProducto"))
                Assert.Contains("TC2", Columna(frm.dgvMnto, "SiglasProducto"))
            End Using
        Finally
            Ejecutar("DELETE FROM Productos WHERE idProducto IN (99801, 99802)")
        End Try
    End Sub

    ''' <summary>The services screen asks for the products of one XML type only.</summary>
    <Fact>
    Public Sub Productos_de_un_tipo_de_xml()
        Conectar()
        Ejecutar("DELETE FROM Productos WHERE idProducto IN (99801, 99802)")
        Ejecutar("INSERT INTO Productos (idProducto, siglasProducto, nbProducto, idTipoXml) VALUES (99801, 'TC1', 'TESTCAL PRODUCTO 1', 3), (99802, 'TC2', 'TESTCAL PRODUCTO 2', 4)")
        Try
            Using frm As New Form, dgv As New DataGridView
                ' The grid is put on a shown form so it has a parent form when it is filled.
                frm.Controls.Add(dgv)
                frm.Show()
                ' Type 3 plus the extra SQL condition; TC1 passes it, and TC2 is left out by its
                ' type.
                Cargar_Productos_Datagrid(dgv, 3, "AND siglasProducto NOT IN('OCL')")
                Assert.Contains("TC1", Columna(dgv, "SiglasProducto"))
                Assert.DoesNotContain("TC2", Columna(dgv, "SiglasProducto"))
                ' Every listed row, not just the test's own, must carry type 3.
                Assert.All(Columna(dgv, "idTipoXml"), Sub(s) Assert.Equal("3", s))
            End Using
        Finally
            Ejecutar("DELETE FROM Productos WHERE idProducto IN (99801, 99802)")
        End Try
    End Sub

    ''' <summary>Before saving a squad the numbers are sorted as numbers and repeats marked.</summary>
    <Fact>
    Public Sub Dorsales_se_ordenan_como_numeros()
        Using dgv As New DataGridView
            Cargar_Jugadores_Seleccion_Datagrid_Cabeceras(dgv, False)
            ' As text these would sort "10","100","9","9"; the numeric sort must give
            ' "9","9","10","100", with the repeated 9 counted once.
            For Each sDorsal As String In {"10", "9", "100", "9"}
                dgv(COL_JUG_SEL_DOR, dgv.Rows.Add()).Value = sDorsal
            Next
            ' Returns True when a repeat is found, and leaves the grid sorted as numbers.
            Assert.True(Chequear_Filas_Duplicadas(dgv, COL_JUG_SEL_DOR, True))
            Assert.Equal({"9", "9", "10", "100"}, Columna(dgv, "Dorsal").ToArray())
            Assert.Equal(1, iDorsalesDupli)

            ' Descending as numbers gives 100,10,9,9, where text order would give 9,9,100,10.
            dgv.Sort(New OrdenarColumnaNumerica(SortOrder.Descending, COL_JUG_SEL_DOR))
            Assert.Equal({"100", "10", "9", "9"}, Columna(dgv, "Dorsal").ToArray())
        End Using
    End Sub

    ''' <summary>A national team's grid shows its own numbers for the players it called up.</summary>
    <Fact>
    Public Sub Seleccion_muestra_el_dorsal_de_la_seleccion()
        Conectar()
        Ejecutar("DELETE FROM Jugadores WHERE idJugador IN (998501, 998502)")
        ' 998501 is called up to 998100, with club number 4 and national number 11; 998502 is not
        ' called up (idEquipoSeleccion 0) and has club number 5.
        Ejecutar("INSERT INTO Jugadores (idJugador, idDeporte, idEquipo, idEquipoSeleccion, nbJugador, Pais, Dorsal, DorsalSeleccion) VALUES " &
                                "(998501, 998, 0, 998100, 'TESTCAL CONVOCADO', 'TCX', 4, 11), (998502, 998, 0, 0, 'TESTCAL NO CONVOCADO', 'TCX', 5, 12)")
        Try
            Using dgv As New DataGridView
                Cargar_Jugadores_Seleccion_Datagrid_Cabeceras(dgv, True)
                ' The extra SQL keeps only players of country TCX, so the grid holds just these
                ' two; "Añadir" fills the button column.
                Cargar_Jugadores_Seleccion_Datagrid(dgv, 998, 998100, "TESTCAL SELECCION", " AND JUG.Pais = 'TCX'", "Añadir")
                ' Ids are sorted before comparing, because the grid's row order is not checked.
                Assert.Equal({"998501", "998502"}, Columna(dgv, "idJugador").OrderBy(Function(s) s).ToArray())
                For i As Integer = 0 To dgv.RowCount - 1
                    ' The called-up player must show his national number 11, and the other his
                    ' club number 5.
                    Dim sEsperado As String = If(CStr(dgv(COL_JUG_SEL_IDJUG, i).Value) = "998501", "11", "5")
                    Assert.Equal(sEsperado, CStr(dgv(COL_JUG_SEL_DOR, i).Value))
                    Assert.Equal("Añadir", CStr(dgv(COL_JUG_SEL_BTN, i).Value))
                Next
            End Using
        Finally
            Ejecutar("DELETE FROM Jugadores WHERE idJugador IN (998501, 998502)")
        End Try
    End Sub

End Class
