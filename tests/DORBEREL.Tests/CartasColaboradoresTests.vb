Imports System.IO

''' <summary>
''' frmColaboradores: CARTAS writes the IRPF letter (frmCartas, files named "NIF - Apellidos,
''' Nombre") to the clicked collaborator, or, with no row selected and answered Yes, to every
''' listed one, from the first row on; one lacking data goes to the error list. Own rows: Apellido2
''' 'DorCartas' (99641-99644) and their letters.
''' </summary>
Public Class CartasColaboradoresTests
    Implements IDisposable

    Private frm As frmColaboradores
    ''' <summary>
    ''' The letter paths are built from the NIF, the two surnames and the name; Eva has no NIF, so
    ''' no path is kept for her.
    ''' </summary>
    Private ReadOnly sAna As String = "C:\Drasara\Doc\cartas\NIF\11223344B_Aaacartas DorCartas, Ana.rtf"
    Private ReadOnly sLuis As String = "C:\Drasara\Doc\cartas\NIF\22334455Y_Bbbcartas DorCartas, Luis.rtf"
    Private ReadOnly sPia As String = "C:\Drasara\Doc\cartas\NIF\X1234567L_Dddcartas DorCartas, Pia.rtf"

    Public Sub New()
        Abrir_Base()
        Nivel_Usuario = 99 : Unidad_Servidor = "c:"
        Borrar_Filas()
        ' Eva (99643) has an empty NIF, Direccion, CP and Provincia, so she is the one sent to the
        ' error list.
        Ejecutar("INSERT INTO Agencia_Colaboradores (idColaborador, Nombre, Apellido1, Apellido2, NIF, Direccion, Localidad, CP, Provincia, Tipo, Movil) VALUES " &
                 "(99641, 'Ana', 'Aaacartas', 'DorCartas', '11223344B', 'Calle Mayor 1', 'Teruel', '44001', 'Teruel', 1, '600000041'), " &
                 "(99642, 'Luis', 'Bbbcartas', 'DorCartas', '22334455Y', 'Plaza Alta 2', 'Alcañiz', '44600', 'Teruel', 2, '600000042'), " &
                 "(99643, 'Eva', 'Ccccartas', 'DorCartas', '', '', 'Teruel', '', '', 3, '600000043'), " &
                 "(99644, 'Pia', 'Dddcartas', 'DorCartas', 'X1234567L', 'Calle Baja 4', 'Teruel', '44002', 'Teruel', 1, '600000044')")
        frm = New frmColaboradores()
        ' The global frmCOL points at the form under test; Dispose sets it back to Nothing.
        frmCOL = frm
        frm.Show()
        Application.DoEvents()
        ' Searching by Apellido2 leaves only these four rows in the grid (Ana, Luis, Eva, Pia), so
        ' row 1 is Luis; the field is cleared afterwards.
        frm.txt_Apellido2.Text = "DorCartas"
        frm.btnBuscar.PerformClick()
        frm.txt_Apellido2.Text = ""
    End Sub

    <Fact>
    Public Sub Cartas_a_un_colaborador()
        ' Setting CurrentCell and then clicking row 1 selects Luis as the single recipient.
        frm.dgvCOL.CurrentCell = frm.dgvCOL(0, 1)
        Clic_Celda(frm.dgvCOL, 1)
        ' Because the answer is OK rather than Yes, no question is answered Yes and only the
        ' clicked row gets a letter.
        Dim lstLog As String() = Sacar_Cartas(DialogResult.OK)
        Assert.Empty(lstLog)
        Assert.False(File.Exists(sAna))
        Dim sCarta = File.ReadAllText(sLuis)
        ' Only "Alca" is checked for the locality, because RTF text may hold the ñ in escaped
        ' form.
        For Each s In {"Bbbcartas DorCartas, Luis", "Plaza Alta 2", "44600 - Alca", "ejercicio 2031"}
            Assert.Contains(s, sCarta)
        Next
    End Sub

    <Fact>
    Public Sub Cartas_a_todos_desde_la_primera_fila()
        ' No row has been clicked here, so CARTAS takes the all-rows path that the Yes answer
        ' confirms.
        Assert.Equal(4, frm.dgvCOL.RowCount)
        Dim lstLog As String() = Sacar_Cartas(DialogResult.Yes)
        Assert.True(File.Exists(sAna))
        Assert.True(File.Exists(sLuis))
        Assert.True(File.Exists(sPia))   ' an NIE keeps its letter in front
        ' Eva's entry names her and lists each missing field after a dash, in the order NIF,
        ' Direccion, CP, Provincia.
        Assert.Equal({"Ccccartas DorCartas, Eva   falta -NIF-Direccion-CP-Provincia"}, lstLog)
    End Sub

    ''' <summary>CARTAS, then in frmCartas order 1 (NIF), year 2031, Aceptar; returns the error list.</summary>
    Private Function Sacar_Cartas(respuesta As DialogResult) As String()
        ' lstLog is filled inside the Paso lambda, which runs while the CARTAS click is still in
        ' progress.
        Dim lstLog As String() = Nothing
        Using c As New Contestador With {.Respuesta = respuesta, .Paso = Sub(f)
                                                                               Dim cartas = TryCast(f, frmCartas)
                                                                               ' Paso can run more than once for the same form; the
                                                                               ' Tag mark makes the steps run only on the first
                                                                               ' call.
                                                                               If cartas Is Nothing OrElse cartas.Tag IsNot Nothing Then Exit Sub
                                                                               cartas.Tag = "hecho"
                                                                               cartas.cb_Orden.SelectedIndex = 1
                                                                               cartas.txt_Ejercicio.Text = "2031"
                                                                               cartas.btnAceptar.PerformClick()
                                                                               ' The error list is read before Close, because the
                                                                               ' control goes away with the form.
                                                                               lstLog = cartas.lstLog.Items.Cast(Of String)().ToArray()
                                                                               cartas.Close()
                                                                           End Sub}
            frm.btn_Cartas.PerformClick()
        End Using
        Return lstLog
    End Function

    Private Sub Borrar_Filas()
        Ejecutar("DELETE FROM Agencia_Colaboradores WHERE idColaborador IN(99641, 99642, 99643, 99644)")
        ' File.Delete does not throw when a file is absent, so cleanup also works for letters that
        ' were never written.
        File.Delete(sAna) : File.Delete(sLuis) : File.Delete(sPia)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
        frmCOL = Nothing
        Borrar_Filas()
    End Sub

End Class
