Imports System.Reflection

''' <summary>
''' frmMenuArreglos' one-off data fixes, run through the screen's own button handlers on
''' the ADODB connections that Abrir_BBDD_MySQL_ODBC opens (stubs/ADODB). Own rows: the
''' competition ids the screen names (73016/73028), teams 99070-99073, items 99074-99076.
''' </summary>
Public Class ArreglosTests

    ''' <summary>
    ''' xUnit builds a new instance for each test. So each test gets work mode 2, the date 20240102
    ''' (which shows up in usrModif below) and a freshly opened "W" connection matching the process
    ''' bitness.
    ''' </summary>
    Public Sub New()
        iModoTrabajo = 2
        sFechaHoy = "20240102"
        Assert.True(Abrir_BBDD_MySQL_ODBC("W", Environment.Is64BitProcess))
    End Sub

    <Fact>
    Public Sub Button1_copia_los_equipos_a_la_competicion_nueva_sin_duplicar()
        Ejecutar("DELETE FROM EquiposTemporadas WHERE idCompe IN (?, ?)", 73016, 73028)
        ' Source 73016 holds 99070 'A' and 99071 'B'. Target 73028 already has 99071 as 'viejo',
        ' the row that must not be duplicated.
        Ejecutar("INSERT INTO EquiposTemporadas (idCompe, idEquipo, nbEquipoTem) VALUES (?, 99070, 'A'), (?, 99071, 'B'), (?, 99071, 'viejo')", 73016, 73016, 73028)

        Pulsar("Button1_Click")

        ' 99070 is added, the existing 99071 row is overwritten.
        Assert.Equal("99070:A 99071:B", Leer("SELECT GROUP_CONCAT(idEquipo, ':', nbEquipoTem ORDER BY idEquipo SEPARATOR ' ') FROM EquiposTemporadas WHERE idCompe = ?", 73028))
        Ejecutar("DELETE FROM EquiposTemporadas WHERE idCompe IN (?, ?)", 73016, 73028)
    End Sub

    <Fact>
    Public Sub Button2_copia_el_alias_54_al_equipo_del_deporte_4()
        Ejecutar("DELETE FROM Equipos WHERE idEquipo IN (?, ?)", 99072, 99073)
        Ejecutar("DELETE FROM Alias WHERE idItem IN (?, ?)", 99072, 99073)
        ' Both teams have the same name (the doubled quote is an escaped apostrophe); one is in
        ' sport 1 and the other in sport 4. Only the sport-1 team has alias 54.
        Ejecutar("INSERT INTO Equipos (idEquipo, nbEquipo, idDeporte, idTipoEquipo, Pais) VALUES (?, 'O''Sel', 1, 2, 'ZZZ'), (?, 'O''Sel', 4, 2, 'ZZZ')", 99072, 99073)
        Ejecutar("INSERT INTO Alias (idTipoItem, idAlias, idItem, nbAlias) VALUES (2, 54, ?, 'Alias Sel')", 99072)

        Pulsar("Button2_Click")

        ' The copy keeps the alias name, gets idItemOpta -2 and has a usrModif built from
        ' sFechaHoy plus "-AUTO".
        Assert.Equal("Alias Sel:-2:20240102-AUTO", Leer("SELECT CONCAT(nbAlias, ':', idItemOpta, ':', usrModif) FROM Alias WHERE idTipoItem = 2 AND idAlias = 54 AND idItem = ?", 99073))
        Ejecutar("DELETE FROM Equipos WHERE idEquipo IN (?, ?)", 99072, 99073)
        Ejecutar("DELETE FROM Alias WHERE idItem IN (?, ?)", 99072, 99073)
    End Sub

    <Fact>
    Public Sub Button3_anade_el_alias_50_que_falta_y_respeta_el_existente()
        Ejecutar("DELETE FROM Alias WHERE idItem IN (?, ?)", 99074, 99075)
        ' 99074 has only alias 51; 99075 has alias 51 and already its own alias 50, 'Viejo'.
        Ejecutar("INSERT INTO Alias (idTipoItem, idAlias, idItem, nbAlias) VALUES (3, 51, ?, 'Nuevo'), (3, 51, ?, 'Otro'), (3, 50, ?, 'Viejo')", 99074, 99075, 99075)

        Pulsar("Button3_Click")

        ' 99074 gains an alias 50 copied from its 51, with idItemOpta -3. The existing alias 50 of
        ' 99075 keeps its name and idItemOpta 0.
        Assert.Equal("99074:Nuevo:-3 99075:Viejo:0", Leer("SELECT GROUP_CONCAT(idItem, ':', nbAlias, ':', idItemOpta ORDER BY idItem SEPARATOR ' ') FROM Alias WHERE idTipoItem = 3 AND idAlias = 50 AND idItem IN (?, ?)", 99074, 99075))
        Ejecutar("DELETE FROM Alias WHERE idItem IN (?, ?)", 99074, 99075)
    End Sub

    <Fact>
    Public Sub Button4_anade_el_alias_51_que_falta()
        Ejecutar("DELETE FROM Alias WHERE idItem = ?", 99076)
        ' The reverse case: only alias 50 exists, so the handler must create the 51.
        Ejecutar("INSERT INTO Alias (idTipoItem, idAlias, idItem, nbAlias) VALUES (3, 50, ?, 'Nombre')", 99076)

        Pulsar("Button4_Click")

        Assert.Equal("Nombre:-3", Leer("SELECT CONCAT(nbAlias, ':', idItemOpta) FROM Alias WHERE idTipoItem = 3 AND idAlias = 51 AND idItem = ?", 99076))
        Ejecutar("DELETE FROM Alias WHERE idItem = ?", 99076)
    End Sub

    ' Runs the handler as the button would and closes the "fin" message box it ends with.
    Private Shared Sub Pulsar(sHandler As String)
        Dim frm As New frmMenuArreglos
        ' Ticks every 300 ms and closes any modal form. A modal dialog runs its own message loop,
        ' so the ticks still arrive while the handler waits in it, and closing the dialog lets
        ' Invoke return.
        Dim reloj As New Timer With {.Interval = 300}
        AddHandler reloj.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                       f.Close()
                                   Next
                               End Sub
        reloj.Start()
        Try
            ' The handlers are private instance methods, so they are found by reflection and
            ' called with the form as sender and empty event args. A misspelt name makes GetMethod
            ' return Nothing, and the call then fails.
            GetType(frmMenuArreglos).GetMethod(sHandler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {frm, EventArgs.Empty})
        Finally
            ' Disposing in Finally stops the timer even if the handler throws, so it cannot close
            ' forms of later tests.
            reloj.Dispose()
        End Try
    End Sub

    Private Shared Function Leer(sql As String, ParamArray valores() As Object) As String
        ' A GROUP_CONCAT over no rows comes back as DBNull, whose ToString is "", so an empty
        ' result fails the assertion by value instead of by exception.
        Return Comando(sql, valores).ExecuteScalar().ToString()
    End Function

    Private Shared Function Comando(sql As String, valores() As Object) As Odbc.OdbcCommand
        ' ODBC parameters are positional "?" markers whose names are ignored. Every one is
        ' therefore called "p", and valores must follow the order of the markers.
        Dim cmd As New Odbc.OdbcCommand(sql, odbcMysql)
        For Each v In valores
            cmd.Parameters.AddWithValue("p", v)
        Next
        Return cmd
    End Function

End Class
