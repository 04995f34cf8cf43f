Imports System.Reflection

''' <summary>
''' From the planning board (frmPlanificar) a match is opened, frmPlanificar_Opciones
''' offers COLABORADOR / FOTÓGRAFO, FrmPlanificar_Colaboradores lists the active collaborators of
''' that kind, one is chosen and saved: the Agencia_Planificacion row is written and the reloaded
''' board shows the match as planned. The modal dialogs are answered by a timer, as a user would.
''' Own rows: competition/client/service 9901, collaborators 99001 (corresponsal), 99002
''' (fotógrafo), 99003 (corresponsal, histórico).
''' </summary>
Public Class PlanificarColaboradoresTests
    Implements IDisposable

    ''' <summary>
    ''' Match day in the stored yyyyMMdd form; the board search below types the same day as
    ''' 05-01-2030.
    ''' </summary>
    Const FECHA As String = "20300105"

    Public Sub New()
        ' Works against the MySQL server through ODBC, choosing the driver by the bitness of the
        ' process. The assert stops the test if the connection fails.
        Variables_Comunes.iModoTrabajo = MODO_TRABAJO_EN_SERVIDOR
        Assert.True(Abrir_BBDD_MySQL_ODBC("W", Environment.Is64BitProcess))
        ' Sets the session globals a log-in would leave: today's date in January 2030, a user, a
        ' machine and access level 99.
        sFechaHoy = "20300101" : Nid_Usuario = "0001" : Maquina = "TEST" : Nivel_Usuario = 99
        ' Clears rows that a failed earlier run may have left before seeding again.
        Borrar_Filas()
        Ejecutar("INSERT INTO Competiciones (idCompe, nbCompe, idEstado, opcAgencia, idDeporte) VALUES (9901, 'Liga Test 9901', 0, 1, 1)")
        Ejecutar("INSERT INTO Calendario (idCompe, idCal, Jornada, idLoc, idVis, nbLoc, nbVis, Fecha, Hora) VALUES (9901, 1, 3, 99011, 99012, 'Local Test', 'Visitante Test', ?, '18:00')", FECHA)
        Ejecutar("INSERT INTO Agencia_Clientes (idCliente, nbCliente) VALUES (9901, 'Cliente Test 9901')")
        ' Crónica T9C (type 1) pays the collaborator 40 and Fotos T9F (type 2) pays 25. The tests
        ' expect these as PrecioColab.
        Ejecutar("INSERT INTO Agencia_Productos (idProducto, siglasProducto, nbProducto, idTipoProducto, PrecioColab) VALUES (9901, 'T9C', 'Crónica Test', 1, 40), (9902, 'T9F', 'Fotos Test', 2, 25)")
        ' Both services are for the local team 99011 of match idCal 1. Their prices of 90 and 60
        ' are the client prices; the crónica test expects 90 as PrecioCli.
        Ejecutar("INSERT INTO Agencia_Servicios (idServicio, idCliente, idCompe, idProducto, SiglasProducto, idEquipo, chkLoc, Precio) VALUES (9901, 9901, 9901, 9901, 'T9C', 99011, 1, 90), (9902, 9901, 9901, 9902, 'T9F', 99011, 1, 60)")
        ' 99001 is an active Tipo 1 with PorIRPF 7, which is expected to be copied into the
        ' planning row. 99002 is Tipo 2. 99003 is Tipo 1 but Historico 1, so it must not be
        ' listed.
        Ejecutar("INSERT INTO Agencia_Colaboradores (idColaborador, Nombre, Apellido1, Apellido2, Tipo, Historico, PorIRPF) VALUES (99001, 'Ana', 'Cronista', 'Test', 1, 0, 7), (99002, 'Luis', 'Fotografo', 'Test', 2, 0, 15), (99003, 'Eva', 'Antigua', 'Test', 1, 1, 15)")
    End Sub

    <Fact>
    Public Sub Colaborador_planifica_la_cronica()
        Dim listados = Planificar_Desde_Cuadrante("C", "btn_Colaborador", 99001)

        Assert.Contains(99001, listados)
        Assert.DoesNotContain(99002, listados)   ' fotógrafo
        Assert.DoesNotContain(99003, listados)   ' histórico
        Dim fila As DataRow = Fila_Planificacion("T9C")
        Assert.Equal(99001, CInt(fila("idColaborador")))
        Assert.Equal(99001, CInt(fila("idColaboradorPago")))
        Assert.Equal(1, CInt(fila("idEstado")))
        Assert.Equal(0, CInt(fila("idEspecial")))
        Assert.Equal(1, CInt(fila("idCal")))
        Assert.Equal(1, CInt(fila("idTipoProducto")))
        Assert.Equal(40D, CDec(fila("PrecioColab")))
        Assert.Equal(90D, CDec(fila("PrecioCli")))
        Assert.Equal(1, CInt(fila("idTipoPrecioCli")))
        Assert.Equal(7D, CDec(fila("PorIRPF")))
        ' FechaPago is the year and month of the match date 20300105.
        Assert.Equal("203001", fila("FechaPago"))
        ' Partido joins nbLoc and nbVis with " - ".
        Assert.Equal("Local Test - Visitante Test", fila("Partido"))
        ' the reloaded board shows the match planned, with its collaborator
        Dim iRow As Integer = Fila_Cuadrante("C")
        ' The board reloads after saving; its row for the match must point at the same
        ' idPlanificacion that was just written.
        Assert.Equal(CStr(fila("idPlanificacion")), CStr(frmPlan_MDI.dgvPla("idPlanificacion", iRow).Value))
        ' The board shows the collaborator as "Apellido1 Apellido2, Nombre".
        Assert.Equal("Cronista Test, Ana", frmPlan_MDI.dgvPla("nbColaborador", iRow).Value)
    End Sub

    <Fact>
    Public Sub Fotografo_planifica_las_fotos()
        Dim listados = Planificar_Desde_Cuadrante("F", "btn_Fotografo", 99002)

        Assert.Contains(99002, listados)
        Assert.DoesNotContain(99001, listados)
        Dim fila As DataRow = Fila_Planificacion("T9F")
        Assert.Equal(99002, CInt(fila("idColaborador")))
        Assert.Equal(2, CInt(fila("idTipoProducto")))
        Assert.Equal(25D, CDec(fila("PrecioColab")))
        Assert.Equal(1, CInt(fila("idEstado")))
        Assert.Equal("Fotografo Test, Luis", frmPlan_MDI.dgvPla("nbColaborador", Fila_Cuadrante("F")).Value)
    End Sub

    ''' <summary>Board → click on the match → options button → choose idColaborador → PLANIFICAR.
    ''' Returns the ids the planning form listed.</summary>
    Private Function Planificar_Desde_Cuadrante(sTP As String, sBoton As String, idColaborador As Integer) As List(Of Integer)
        ' Collects the id of every row the collaborators dialog showed, not only the one chosen.
        Dim listados As New List(Of Integer)
        ' The timer fires every 100 ms while a dialog stays open, so each form handled is recorded
        ' and ignored on later ticks.
        Dim atendidos As New List(Of Form)
        frmPlan_MDI = New frmPlanificar()
        frmPlan_MDI.Show()
        frmPlan_MDI.txt_FechaDesde.Text = "05-01-2030"
        frmPlan_MDI.txt_FechaHasta.Text = "05-01-2030"
        frmPlan_MDI.btnBuscar.PerformClick()

        ' A Windows Forms timer ticks on the UI thread, so it keeps running inside the modal loops
        ' that the board's click starts.
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick,
            Sub()
                ' The list is copied first, because closing a form changes Application.OpenForms
                ' while it is being walked.
                For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not frm.Visible OrElse atendidos.Contains(frm) Then Continue For
                    ' clicks are posted (BeginInvoke): a dialog they open runs its own loop, where this timer must keep ticking
                    If TypeOf frm Is frmPlanificar_Opciones Then
                        atendidos.Add(frm)
                        ' sBoton names the option button among the dialog's direct controls:
                        ' btn_Colaborador or btn_Fotografo.
                        frm.BeginInvoke(New Action(AddressOf CType(frm.Controls(sBoton), Button).PerformClick))
                    ElseIf TypeOf frm Is FrmPlanificar_Colaboradores Then
                        atendidos.Add(frm)
                        Dim dgv As DataGridView = frm.Controls("dgvCol")
                        For i As Integer = 0 To dgv.RowCount - 1
                            listados.Add(CInt(dgv("idColaborador", i).Value))
                            ' Clicking the matching row selects that collaborator; the loop still
                            ' goes on to list the rest.
                            If CInt(dgv("idColaborador", i).Value) = idColaborador Then Clic_Celda(dgv, i)
                        Next
                        frm.BeginInvoke(New Action(AddressOf CType(frm.Controls("btnAceptar"), Button).PerformClick))
                    ElseIf frm.GetType().Name = "MessageBoxForm" Then
                        atendidos.Add(frm)
                        frm.Close()
                    End If
                Next
            End Sub
        reloj.Start()
        ' This call only returns once the chain of modal dialogs it opens has closed; the timer
        ' answers those dialogs meanwhile, and is stopped afterwards.
        Clic_Celda(frmPlan_MDI.dgvPla, Fila_Cuadrante(sTP))
        reloj.Stop()
        Return listados
    End Function

    Private Shared Sub Clic_Celda(dgv As DataGridView, iRow As Integer)
        ' Calls the grid's protected OnCellClick through reflection, which raises CellClick for
        ' column 0 of the row as a user click would, whether or not the cell is on screen.
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dgv, {New DataGridViewCellEventArgs(0, iRow)})
    End Sub

    Private Shared Function Fila_Cuadrante(sTP As String) As Integer
        For i As Integer = 0 To frmPlan_MDI.dgvPla.RowCount - 1
            ' The board row is found by competition 9901 and the product type letter in column TP
            ' ("C" or "F").
            If CStr(frmPlan_MDI.dgvPla("idCompe", i).Value) = "9901" AndAlso CStr(frmPlan_MDI.dgvPla("TP", i).Value) = sTP Then Return i
        Next
        Throw New Exception("match 9901 " & sTP & " not on the board")
    End Function

    Private Shared Function Fila_Planificacion(sSiglas As String) As DataRow
        Dim dt As New DataTable
        ' ODBC parameters are positional, so the single ? takes the product initials.
        Dim da As New Odbc.OdbcDataAdapter("SELECT * FROM Agencia_Planificacion WHERE idCompe = 9901 AND SiglasProducto = ?", odbcMysql)
        da.SelectCommand.Parameters.AddWithValue("?", sSiglas)
        da.Fill(dt)
        ' Exactly one planning row must exist for the product; a duplicate or a missing save fails
        ' here.
        Assert.Equal(1, dt.Rows.Count)
        Return dt.Rows(0)
    End Function

    ''' <summary>
    ''' ODBC binds the values to the ? marks in the order they are given, whatever name they are
    ''' added with.
    ''' </summary>
    Private Shared Sub Ejecutar(sql As String, ParamArray valores() As Object)
        Dim cmd As New Odbc.OdbcCommand(sql, odbcMysql)
        For Each v As Object In valores
            cmd.Parameters.AddWithValue("?", v)
        Next
        cmd.ExecuteNonQuery()
    End Sub

    Private Shared Sub Borrar_Filas()
        ' Planning rows are removed before the competition, client, products, services and
        ' collaborators they refer to.
        Ejecutar("DELETE FROM Agencia_Planificacion WHERE idCompe = 9901")
        Ejecutar("DELETE FROM Competiciones WHERE idCompe = 9901")
        Ejecutar("DELETE FROM Calendario WHERE idCompe = 9901")
        Ejecutar("DELETE FROM Agencia_Clientes WHERE idCliente = 9901")
        Ejecutar("DELETE FROM Agencia_Productos WHERE idProducto IN(9901, 9902)")
        Ejecutar("DELETE FROM Agencia_Servicios WHERE idServicio IN(9901, 9902)")
        Ejecutar("DELETE FROM Agencia_Colaboradores WHERE idColaborador IN(99001, 99002, 99003)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The board is kept in a shared variable; it is set to Nothing after disposing, so no
        ' later test picks up a disposed form.
        If frmPlan_MDI IsNot Nothing Then frmPlan_MDI.Dispose()
        frmPlan_MDI = Nothing
        Borrar_Filas()
    End Sub

End Class
