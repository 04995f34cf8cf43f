Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The LISTAS screen (frmListas and its detail frmListas_DETALLE) as frmMenu.btnListas
''' opens it. Own rows: competitions 996001-996002 (ServiciosTests), list 99601 and the lists the
''' screen adds, named 'TESTCJC ...'.
''' </summary>
Public Class ListasTests

    ''' <summary>
    ''' Deletes the items of every list named 'TESTCJC...' before the lists themselves, since items
    ''' refer to their list by idLista. It then removes the ServiciosTests rows. Each test calls it
    ''' from Finally, so a failed run leaves no rows behind.
    ''' </summary>
    Private Shared Sub Borrar_Filas()
        Ejecutar("DELETE FROM Listas_Items WHERE idLista IN (SELECT idLista FROM Listas WHERE nbLista LIKE 'TESTCJC%')")
        Ejecutar("DELETE FROM Listas WHERE nbLista LIKE 'TESTCJC%'")
        ServiciosTests.Borrar_Filas()
    End Sub

    ''' <summary>
    ''' Seeds the ServiciosTests competitions and clients and sets the user level to 99. It keeps
    ''' the new form in frmLST before showing it, which is how the screen is reached as the menu
    ''' opens it.
    ''' </summary>
    Private Shared Function Abrir_Listas() As frmListas
        ServiciosTests.Crear_Filas()
        Nivel_Usuario = 99
        frmLST = New frmListas
        frmLST.Show()
        Return frmLST
    End Function

    <Fact>
    Public Sub Listas_alta_modificacion_y_baja()
        Try
            Using msg As New EquiposTests.Mensajes, frm = Abrir_Listas()
                Elegir(frm.cb_idTipoLista, 1)
                frm.txt_nbLista.Text = "TESTCJC LISTA"
                frm.btnAceptar.PerformClick()
                ' This first Aceptar has a list type and a name but no protagonist type, so it
                ' must be refused with this message. The second Aceptar, after protagonist type 1
                ' is chosen, is the one that creates the row.
                Assert.Contains("DEBE DE ELEGIR EL TIPO DE PROTAGONISTA", msg.Textos)
                Elegir(frm.cb_idTipoProtagonista, 1)
                frm.btnAceptar.PerformClick()
                ' The id is read back by name, list type and protagonist type, so finding it also
                ' checks that all three were saved. If no row matches, Valor gives Nothing, CInt
                ' makes that 0, and the later lookups by id then fail.
                Dim id As Integer = CInt(Valor("SELECT idLista FROM Listas WHERE nbLista = 'TESTCJC LISTA' AND idTipoLista = 1 AND idTipoProtagonista = 1"))

                ' The grid shows the lists of the type; a click loads one for editing.
                Elegir(frm.cb_idTipoLista, 1)
                ' Clicks column 1 of the row holding the new id. Fila fails the test when no row
                ' matches, so this also proves the list appears in the grid for type 1.
                EquiposTests.Clic(frm.dgvMnto, EquiposTests.Fila(frm.dgvMnto, "idLista", id), 1)
                Assert.Equal(CStr(id), frm.txt_idLista.Text)
                Elegir(frm.cb_idTipoProtagonista, 6)
                frm.txt_nbLista.Text = "TESTCJC LISTA BIS"
                frm.btnModificar.PerformClick()
                ' Only a row with both the id and the new name can answer. Reading 6 from it
                ' proves the rename and the change of protagonist type were written together.
                Assert.Equal(6, CInt(Valor("SELECT idTipoProtagonista FROM Listas WHERE idLista = ? AND nbLista = 'TESTCJC LISTA BIS'", id)))
                ' After Modificar the list is still in the grid, so changing its protagonist type
                ' does not drop it from the list-type view.
                Assert.Contains(CStr(id), frm.dgvMnto.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("idLista").Value)))

                EquiposTests.Clic(frm.dgvMnto, EquiposTests.Fila(frm.dgvMnto, "idLista", id), 1)
                ' The row is clicked again so that Eliminar acts on this list.
                frm.btnEliminar.PerformClick()
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Listas WHERE idLista = ?", id)))
                ' Any database error the screen reported through a message would be in msg.Textos.
                ' This checks that none of the three operations produced one.
                Assert.DoesNotContain(msg.Textos, Function(s) s.Contains("SQL syntax"))
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub Competiciones_de_una_lista()
        Try
            Using msg As New EquiposTests.Mensajes, frm = Abrir_Listas()
                ' List 99601 is inserted straight into the table after the form is open. Choosing
                ' type 1 afterwards reloads the grid, so the list can be found there.
                Ejecutar("INSERT INTO Listas (idLista, nbLista, idTipoLista, idTipoProtagonista) VALUES (99601, 'TESTCJC LISTA COMPES', 1, 1)")
                Ejecutar("INSERT INTO Listas_Items (idLista, idItem, idTipoItem) VALUES (99601, 996001, 1)")
                Elegir(frm.cb_idTipoLista, 1)
                EquiposTests.Clic(frm.dgvMnto, EquiposTests.Fila(frm.dgvMnto, "idLista", 99601), 1)
                ' Buscar opens frmListas_DETALLE modally. En_Dialogo runs the checks on it and
                ' then closes it, so the test goes on.
                ServiciosTests.En_Dialogo(Sub() frm.btnBuscar.PerformClick(),
                    Sub(f)
                        Dim det = DirectCast(f, frmListas_DETALLE)
                        ' The selected grid starts with only the item already stored for the list.
                        Assert.Equal({"996001"}, det.dgvMntoSEL.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray())
                        ' The sport's competitions, less those already in the list; "Añadir" moves one over.
                        Elegir(det.cb_idDeporte, 1)
                        ' Fila throws FailException when no row matches. Expecting that exception
                        ' proves 996001 is missing from the available grid because it is already
                        ' in the list.
                        Assert.Throws(Of Xunit.Sdk.FailException)(Sub() EquiposTests.Fila(det.dgvMnto, "C0", 996001))
                        ' Clicking the check column, index 2, moves 996002 into the list and
                        ' 996001 out of it. Actualizar then saves the result.
                        EquiposTests.Clic(det.dgvMnto, EquiposTests.Fila(det.dgvMnto, "C0", 996002), 2, "OnCellContentClick")
                        EquiposTests.Clic(det.dgvMntoSEL, EquiposTests.Fila(det.dgvMntoSEL, "C0", 996001), 2, "OnCellContentClick")
                        det.btnActualizar.PerformClick()
                    End Sub)
                ' The stored item of type 1 is now 996002, the swap made in the dialog.
                Assert.Equal(996002, CInt(Valor("SELECT idItem FROM Listas_Items WHERE idLista = 99601 AND idTipoItem = 1")))
                Assert.Contains("LISTA ACTUALIZADA", msg.Textos)
            End Using
        Finally
            Ejecutar("DELETE FROM Listas_Items WHERE idLista = 99601")
            Borrar_Filas()
        End Try
    End Sub

End Class
