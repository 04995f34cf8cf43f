Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports NPOI.HSSF.UserModel
Imports Xunit

''' <summary>
''' The translations export (frmAlias_COMPE, "Generar EXCEL") writes its .xls through the
''' Excel stand-in (stubs/Excel) and its .csv. Rows of its own: sport 994, competition 994701, teams
''' 994701-994702, alias client 994 with aliases 9941 and 9942.
''' </summary>
Public Class ExcelExportTests

    ' Presses the button and closes the "FICHERO GENERADO" box the job ends with.
    Private Shared Sub Pulsar(boton As Button)
        ' Every 300 ms the handler closes each modal form that is open, which ends the box shown
        ' when the file is generated.
        Dim reloj As New Timer With {.Interval = 300}
        AddHandler reloj.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                       f.Close()
                                   Next
                               End Sub
        reloj.Start()
        Try
            ' The protected OnClick is invoked by reflection because the form is never shown, and
            ' Button.PerformClick does nothing on a button that cannot be selected.
            GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(boton, {EventArgs.Empty})
        Finally
            ' Disposing the timer stops it, so it cannot close dialogs opened later by other
            ' tests.
            reloj.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Alias_Excel_escribe_las_traducciones_en_xls_y_csv()
        Conectar()
        ' Deletes any rows left by an earlier run, so the inserts below do not collide with them.
        For Each t In {"Competiciones WHERE idCompe = 994701", "Equipos WHERE idEquipo IN (994701, 994702)", "EquiposTemporadas WHERE idCompe = 994701",
                       "Alias WHERE idTipoItem = 2 AND idItem IN (994701, 994702)", "AliasClientes WHERE idCliente = 994"}
            Ejecutar("DELETE FROM " & t)
        Next
        Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idEstado) VALUES (994701, 994, 'TESTXLS LIGA', 0)")
        Ejecutar("INSERT INTO Equipos (idEquipo, nbEquipo, idDeporte) VALUES (994701, 'TESTXLS UNO', 994), (994702, 'TESTXLS DOS', 994)")
        Ejecutar("INSERT INTO EquiposTemporadas (idCompe, idEquipo) VALUES (994701, 994701), (994701, 994702)")
        Ejecutar("INSERT INTO Alias (idTipoItem, idAlias, idItem, nbAlias) VALUES (2, 9941, 994701, 'ONE'), (2, 9942, 994702, 'DEUX')")
        ' lstIdAlias 9941,9942 pairs with lstNbAlias EN,FR, and this order is the order of the
        ' translation columns in the output: ONE goes in column 1 and DEUX in column 2.
        Ejecutar("INSERT INTO AliasClientes (idCliente, nbCliente, lstIdAlias, lstNbAlias) VALUES (994, 'TESTXLS', '9941,9942', 'EN,FR')")
        Dim sFichero = "C:\Drasara\Doc\Traducciones_TESTXLS"
        ' Both files are removed first so that the assertions read only what this run writes;
        ' File.Delete does not throw when a file is missing.
        File.Delete(sFichero & ".xls")
        File.Delete(sFichero & ".csv")

        Using frm As New frmAlias_COMPE()
            frm.Cargar_Alias_Cliente(frm.cb_ClientesAlias)
            frm.cb_ClientesAlias.SelectedIndex = frm.cb_ClientesAlias.FindStringExact("TESTXLS")
            ' Fills the competitions of sport 994, adds a check column and ticks row 0, the only
            ' competition that gets exported.
            Cargar_Competiciones_DataGrid(frm.dgvCom, 994, 0, "")
            Crear_CheckBoxColumn_Datagrid(frm.dgvCom, "chkCom")
            frm.dgvCom.Item("chkCom", 0).Value = True
            Pulsar(frm.btnExcel)
        End Using

        Using fs = File.OpenRead(sFichero & ".xls")
            Dim h = New HSSFWorkbook(fs).GetSheetAt(0)
            Assert.Equal("TESTXLS LIGA", h.GetRow(0).GetCell(0).StringCellValue)
            ' The competition's title row must use a bold font.
            Assert.True(h.GetRow(0).GetCell(0).CellStyle.GetFont(h.Workbook).IsBold)
            Assert.Equal({"TESTXLS UNO", "ONE"}, {h.GetRow(1).GetCell(0).StringCellValue, h.GetRow(1).GetCell(1).StringCellValue})
            Assert.Equal({"TESTXLS DOS", "DEUX"}, {h.GetRow(2).GetCell(0).StringCellValue, h.GetRow(2).GetCell(2).StringCellValue})
            ' DOS has no EN alias, so its cell in column 1 is never created and GetCell returns
            ' Nothing.
            Assert.Null(h.GetRow(2).GetCell(1))
        End Using
        ' The CSV has one line per row, with fields split by semicolons and a trailing semicolon
        ' after each team line; "TESTXLS UNO;ONE;;" is the name, EN, an empty FR, then the end.
        ' The last element checks for an empty final line.
        Assert.Equal({"TESTXLS LIGA", "TESTXLS UNO;ONE;;", "TESTXLS DOS;;DEUX;", ""}, File.ReadAllLines(sFichero & ".csv"))
    End Sub

End Class
