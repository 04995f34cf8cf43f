Imports System.Data.Odbc
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The players screen (frmJugadores_MNTO, team mode) adds, modifies, deletes and searches
''' a player through its own routines, its grid filled by Modulos_sql_Jugadores. Rows of its own:
''' sport 998 (own id range 998000-998999 in Rangos), team 998001.
''' </summary>
Public Class JugadoresTests

    ''' <summary>
    ''' Sport 998 and team 998001 belong to this class only; each test creates and deletes them.
    ''' </summary>
    Private Const DEP As Integer = 998
    Private Const EQU As Integer = 998001

    ''' <summary>
    ''' The Rangos row is deleted too, so the insert in Crear_Filas does not duplicate it on the
    ''' next run.
    ''' </summary>
    Private Shared Sub Borrar_Filas()
        Ejecutar("DELETE FROM Jugadores WHERE idDeporte = " & DEP)
        Ejecutar("DELETE FROM Equipos WHERE idEquipo = " & EQU)
        Ejecutar("DELETE FROM Rangos WHERE idDeporte = " & DEP)
    End Sub

    Private Shared Sub Crear_Filas()
        Borrar_Filas()
        ' Gives sport 998 the id range 998000-998999; the first Alta is asserted to take 998000,
        ' the lower bound.
        Ejecutar("INSERT INTO Rangos (Tabla, idDeporte, Desde, Hasta) VALUES ('JUGADORES', " & DEP & ", 998000, 998999)")
        Ejecutar("INSERT INTO Equipos (idEquipo, nbEquipo, abrEquipo, idDeporte, idTipoEquipo, Pais) VALUES (" & EQU & ", 'TESTCAL EQUIPO', 'TCE', " & DEP & ", 1, 'ESP')")
    End Sub

    Private Shared Sub Crear_Jugador(ByVal id As Integer, ByVal sNombre As String, ByVal iDorsal As Integer)
        ' FechaNac is stored as yyyymmdd; the screen shows it as dd-mm-yyyy, which is asserted as
        ' 15-03-1990.
        Ejecutar("INSERT INTO Jugadores (idJugador, idDeporte, idEquipo, nbJugador, ncJugador, Pais, PaisNac, FechaNac, Dorsal) VALUES (" &
                 id & ", " & DEP & ", " & EQU & ", '" & sNombre & "', '" & sNombre & " COMPLETO', 'ESP', 'ESP', '19900315', " & iDorsal & ")")
    End Sub

    ''' <summary>The players screen in team mode (iProcedencia 5, as frmEquipos opens it) on the test team.</summary>
    Private Shared Function Abrir_Jugadores() As frmJugadores_MNTO
        ' Set before New and Show, so the form opens on sport 998 in team mode.
        CodigoDeporte = DEP
        iProcedencia = 5
        Nivel_Usuario = 99
        Dim frm As New frmJugadores_MNTO
        frm.Show()
        frm.Cambiar_de_Deporte(5)
        ' Loads the test team's players into dgvJug, so tests can find a row right after opening.
        frm.Cambiar_de_Equipo(EQU, 1)
        Return frm
    End Function

    Private Shared Function Fila(ByVal dgv As DataGridView, ByVal id As Integer) As Integer
        For i As Integer = 0 To dgv.RowCount - 1
            If CInt(dgv("idJugador", i).Value) = id Then Return i
        Next
        ' Returns -1 when the id is not in the grid.
        Return -1
    End Function

    <Fact>
    Public Sub Alta_de_un_jugador_en_su_rango_y_en_el_grid()
        ' This class's Crear_Filas does not connect, unlike JugadoresCambioTests', so every test
        ' connects first.
        Conectar()
        Crear_Filas()
        Try
            Using frm = Abrir_Jugadores()
                frm.txt_nbJugador.Text = "TESTCAL UNO"
                frm.txt_ncJugador.Text = "TESTCAL UNO COMPLETO"
                Elegir(frm.cb_PaisNac, "ESP")
                Elegir(frm.cb_Pais, "ESP")
                ' Typed as dd-mm-yyyy; the asserted stored value is 19900315.
                frm.txt_FechaNac.Text = "15-03-1990"
                frm.txt_Dorsal.Text = "7"
                ' Chequear_Campos must pass before Grabar_Jugadores is called directly with the
                ' same mode letter, "A" for an add.
                Assert.True(frm.Chequear_Campos("A"))
                frm.Grabar_Jugadores("A")

                Assert.Equal(998000, CInt(frm.txt_idJugador.Text))
                Assert.Equal("19900315", Valor("SELECT FechaNac FROM Jugadores WHERE idJugador = 998000 AND idEquipo = ? AND Dorsal = 7 AND nbJugador = 'TESTCAL UNO'", EQU))
                ' The grid is reloaded explicitly before the new row is looked up.
                frm.Mostrar_Datos_Equipo_Jugadores("A")
                Dim i As Integer = Fila(frm.dgvJug, 998000)
                Assert.Equal("TESTCAL EQUIPO", frm.dgvJug("nbEquipo", i).Value)
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub Modifica_el_jugador_elegido_en_el_grid()
        Conectar()
        Crear_Filas()
        Crear_Jugador(998000, "TESTCAL DOS", 8)
        Try
            Using frm = Abrir_Jugadores()
                ' Mostrar_Datos_Jugador loads the fields from the grid row at the global iRowItem,
                ' so the index is set first.
                iRowItem = Fila(frm.dgvJug, 998000)
                frm.Mostrar_Datos_Jugador()
                Assert.Equal("15-03-1990", frm.txt_FechaNac.Text)
                Assert.Equal("8", frm.txt_Dorsal.Text)

                frm.txt_nbJugador.Text = "TESTCAL DOS BIS"
                frm.txt_Altura.Text = "185"
                Assert.True(frm.Chequear_Campos("M"))
                frm.Grabar_Jugadores("M")
                Assert.Equal(185, CInt(Valor("SELECT Altura FROM Jugadores WHERE idJugador = 998000 AND nbJugador = 'TESTCAL DOS BIS'")))

                ' Football checks the Opta id: a cleared one reads as 0 and is reported.
                CodigoDeporte = 1
                ' With CodigoDeporte 1, the check reads the cleared Opta id as 0 and reports it;
                ' exactly one message is expected.
                frm.txt_idJugadorOpta.Text = ""
                Using msg As New EquiposTests.Mensajes
                    Assert.False(frm.Chequear_Campos("M"))
                    Assert.Equal({"El idOpta es incorrecto"}, msg.Textos)
                End Using
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub Elimina_el_jugador_elegido()
        Conectar()
        Crear_Filas()
        Crear_Jugador(998000, "TESTCAL TRES", 9)
        Try
            Using frm = Abrir_Jugadores()
                iRowItem = Fila(frm.dgvJug, 998000)
                frm.Mostrar_Datos_Jugador()
                Assert.True(frm.btnEliminar.Enabled)
                ' Any messages the delete shows are captured here; their texts are not checked.
                Using New EquiposTests.Mensajes
                    frm.btnEliminar.PerformClick()
                End Using
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Jugadores WHERE idJugador = 998000")))
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub Busqueda_por_nombre_en_todo_el_deporte()
        Conectar()
        Crear_Filas()
        Crear_Jugador(998000, "TESTCAL CUATRO", 4)
        Crear_Jugador(998001, "TESTCAL CINCO", 5)
        Try
            Using frm = Abrir_Jugadores()
                iProcedencia = 6
                ' Switching to mode 6 and re-running the form's start-up turns the screen into a
                ' search across the whole sport.
                frm.Inicializar_Carga_Formulario()
                ' The leading asterisk matches names ending in CUATRO, so only 998000 is found,
                ' not 998001.
                frm.txt_nbJugador.Text = "*CUATRO"
                frm.btnBuscar.PerformClick()
                Assert.Equal(1, frm.dgvJug.RowCount)
                Assert.Equal(998000, CInt(frm.dgvJug("idJugador", 0).Value))
                ' The total box counts the rows found: 1.
                Assert.Equal("1", frm.txtTotalJug.Text)
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

End Class
